' Reads function-key definitions either from an INI section or from the current XML element's
' attributes, keyed "F" plus the key number. Each value is split into a caption and data at a tab
' or Chr(149) separator. Also counts windows in two arrays whose State is non-negative.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Module INI_Routines

	Public Function fkGet_INI_Func_Key(ByVal strSecName As String, ByVal iFunc As Integer) As VELLENO_FUNC_KEY
        Dim strFunc As String
        Dim iPos As Integer

        fkGet_INI_Func_Key = New VELLENO_FUNC_KEY
        strFunc = GetIniString(strSecName, "F" & VB.Format(iFunc), "")

        ' The separator position is the sum of both searches, so with one separator present it is
        ' that separator's index. For example, "Save" & vbTab & "ABC" gives 5 + 0, so Caption is
        ' "Save" and Data is "ABC".
        iPos = InStr(1, strFunc, vbTab)
        iPos = iPos + InStr(1, strFunc, Chr(149))

        If iPos > 0 Then
            fkGet_INI_Func_Key.Caption = VB.Mid(strFunc, 1, iPos - 1)
            fkGet_INI_Func_Key.Data = VB.Mid(strFunc, iPos + 1)
        Else
            fkGet_INI_Func_Key.Caption = ""
            fkGet_INI_Func_Key.Data = ""
        End If

	End Function

    Public Function fkGet_INI_Func_KeyX(ByVal iFunc As Integer, ByRef rdr As XmlTextReader) As VELLENO_FUNC_KEY
        Dim strFunc As String
        Dim iPos As Integer

        fkGet_INI_Func_KeyX = New VELLENO_FUNC_KEY
        strFunc = strGetAttribute("F" & VB.Format(iFunc), "", rdr)

        ' Same split as the INI version, so either source yields identical results.
        iPos = InStr(1, strFunc, vbTab)
        iPos = iPos + InStr(1, strFunc, Chr(149))

        If iPos > 0 Then
            fkGet_INI_Func_KeyX.Caption = VB.Mid(strFunc, 1, iPos - 1)
            fkGet_INI_Func_KeyX.Data = VB.Mid(strFunc, iPos + 1)
        Else
            fkGet_INI_Func_KeyX.Caption = ""
            fkGet_INI_Func_KeyX.Data = ""
        End If

    End Function

    Public Function iGet_Ct(ByVal iType As Integer) As Integer
        Dim idx As Integer
        Dim iMax As Integer

        ' Counting starts at index 1, so element 0 is skipped. Any other iType leaves iMax at 0
        ' and returns 0.
        If iType = 1 Then
            iMax = UBound(Doc_Win, 1)
        ElseIf iType = 2 Then
            iMax = UBound(ANSI_Win, 1)
        End If

        For idx = 1 To iMax
            Select Case iType
                Case 1
                    If Doc_Win(idx).State >= 0 Then iGet_Ct = iGet_Ct + 1
                Case 2
                    If ANSI_Win(idx).Window.State >= 0 Then iGet_Ct = iGet_Ct + 1
            End Select
        Next idx

    End Function

    Friend Function strGetAttribute(ByVal strAttrib As String, ByVal strDflt As String, ByRef rdr As XmlTextReader) As String
        strGetAttribute = rdr.GetAttribute(strAttrib)
        ' A missing attribute returns Nothing, which VB compares equal to "", so the default
        ' applies.
        If strGetAttribute = "" Then strGetAttribute = strDflt
    End Function
End Module
