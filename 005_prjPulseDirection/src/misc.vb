''' <summary>
''' Provides three helpers: a byte buffer that builds outgoing messages and collects incoming serial
''' bytes, a parser for one Intel HEX record line, and a shared name/value store kept in an XML
''' file. ConfigMnemonics keeps its DataSet in a shared field that only Initialize creates, so
''' Initialize must run before GetMnemonic, SetMnemonic or xSave.
''' </summary>
Public Class wCK_Byte
    Dim i As Integer
    Dim dblWatchDog As Double

    ''' <summary>
    ''' Has 65 slots, indices 0 to 64.
    ''' </summary>
    Public bVal(64) As Byte

    ''' <summary>
    ''' Writes each character's code, then the checksum and terminator bytes. For example, "AB"
    ''' gives 65, 66, byteCK, byteTERM in slots 0 to 3.
    ''' </summary>
    Public Sub SetE(ByVal strMsg As String, Optional ByVal byteCK As Byte = 0, Optional ByVal byteTERM As Byte = 0)
        For i = 0 To Len(strMsg) - 1
            bVal(i) = CByte(Asc(Mid(strMsg, i + 1, 1)))
        Next
        ' After the loop, i equals Len(strMsg). For an empty string the checksum therefore lands
        ' in slot 0.
        bVal(i) = byteCK
        bVal(i + 1) = byteTERM
    End Sub

    ''' <summary>
    ''' Reads waiting bytes one at a time into bVal from slot 0 and returns them as text. It stops
    ''' when the port has nothing waiting, after 10 seconds, or when i reaches 64.
    ''' </summary>
    Public Function SetE() As String
        SetE = ""

        i = 0
        dblWatchDog = DateAndTime.Timer
        ' And is bitwise here. The Boolean timeout test becomes -1 or 0, so the condition is
        ' nonzero only while bytes are waiting and time remains.
        Do While (frmMain.SerialPort1.BytesToRead And (DateAndTime.Timer - dblWatchDog) < 10)
            If (i < bVal.GetUpperBound(0)) Then
                frmMain.SerialPort1.Read(bVal, i, 1)
                Application.DoEvents()
                SetE = SetE & Chr(bVal(i))
                i += 1
            Else
                Exit Do
            End If
        Loop
    End Function
End Class


Public Class IntelHEXrec
    Private iByteCnt As Byte
    Private iAddress As UInt16
    Private iRecordType As Byte
    ''' <summary>
    ''' Has 17 slots, indices 0 to 16.
    ''' </summary>
    Private strDataArray(16) As String
    Private iCkSum As UInt16

    Public iFVer(2) As Integer

    Public Sub New(ByVal strHexRecord As String)
        Call Disassemble(strHexRecord)
    End Sub

    ''' <summary>
    ''' Mid is 1-based, so position 1 (the record's leading character) is skipped.
    ''' </summary>
    Private Sub Disassemble(ByRef strHexRecord As String)
        Me.ByteCount = Convert.ToByte(CDec("&H" + Mid(strHexRecord, 2, 2)))
        Me.Address = Convert.ToUInt16(CDec("&H" + Mid(strHexRecord, 4, 4)))
        Me.RecordType = Convert.ToByte(CDec("&H" + Mid(strHexRecord, 8, 2)))
        ' The checksum follows the data pairs. In ":0300300002337A1E", the count is 3, so it is
        ' read at position 10+3*2=16, giving 1E.
        Me.CheckSum = Convert.ToUInt16(CDec("&H" + Mid(strHexRecord, 10 + Me.ByteCount * 2, 2)))

        If (Me.ByteCount > 0) Then
            For i As Short = 0 To Me.ByteCount - 1
                Me.DataArray(i) = Mid(strHexRecord, 10 + i * 2, 2)
            Next
        End If
    End Sub

    Public Property ByteCount() As Byte
        Get
            Return iByteCnt
        End Get
        Set(ByVal Value As Byte)
            iByteCnt = Value
        End Set
    End Property

    Public Property Address() As UInt16
        Get
            Return iAddress
        End Get
        Set(ByVal Value As UInt16)
            iAddress = Value
        End Set
    End Property

    Public Property RecordType() As Byte
        Get
            Return iRecordType
        End Get
        Set(ByVal Value As Byte)
            iRecordType = Value
        End Set
    End Property

    Public Property DataArray(ByVal i As Short) As String
        Get
            Return strDataArray(i)
        End Get
        Set(ByVal Value As String)
            strDataArray(i) = Value
        End Set
    End Property

    Public Property CheckSum() As UInt16
        Get
            Return iCkSum
        End Get
        Set(ByVal Value As UInt16)
            iCkSum = Value
        End Set
    End Property
End Class

Public Class ConfigMnemonics
    Private Shared dsxVARS As DataSet
    Private Shared strXMLfile As String

    Public Shared ReadOnly Property strXMLfileName() As String
        Get
            Return strXMLfile
        End Get
    End Property

    Public Shared Sub Initialize(ByVal strXMLfilePassed As String)
        strXMLfile = strXMLfilePassed

        dsxVARS = New DataSet("ConfigMnemonics")
        ' A missing file leaves the DataSet empty.
        If IO.File.Exists(strXMLfilePassed) Then
            dsxVARS.ReadXml(strXMLfilePassed)
        End If
        ' Adds the table when the file lacked it, so later lookups always find "MnemonicValues".
        If dsxVARS.Tables("MnemonicValues") Is Nothing Then
            Dim dtVARS As New DataTable("MnemonicValues")
            With dtVARS
                .Columns.Add("MnemonicName", Type.GetType("System.String"))
                .Columns.Add("MnemonicValue", Type.GetType("System.String"))
            End With

            dsxVARS.Tables.Add(dtVARS)
        End If

    End Sub

    Public Shared Sub xSave()
        xSave(strXMLfile)
    End Sub

    ''' <summary>
    ''' Records the path so that later parameterless saves write to it.
    ''' </summary>
    Public Shared Sub xSave(ByVal strXMLfilePassed As String)
        strXMLfile = strXMLfilePassed

        dsxVARS.WriteXml(strXMLfilePassed)
    End Sub

    Public Shared Function GetMnemonic(ByVal strMnemonicName As String) As String
        Dim dvVARS As DataView

        dvVARS = dsxVARS.Tables("MnemonicValues").DefaultView
        ' Doubling quotes keeps a name such as a'b valid inside the filter literal.
        dvVARS.RowFilter = "MnemonicName='" & Replace(strMnemonicName, "'", "''") & "'"
        If dvVARS.Count > 0 Then
            ' Only the first matching row is used. An unknown name returns an empty string.
            Return dvVARS(0)("MnemonicValue")
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Updates the first matching row or appends a new one. The change stays in memory until xSave.
    ''' </summary>
    Public Shared Sub SetMnemonic(ByVal strMnemonicName As String, ByVal strMnemonicVal As String)
        Dim dvVARS As DataView
        dvVARS = dsxVARS.Tables("MnemonicValues").DefaultView
        dvVARS.RowFilter = "MnemonicName='" + Replace(strMnemonicName, "'", "''") + "'" 'apply filter to DataView
        If dvVARS.Count > 0 Then
            dvVARS(0)("MnemonicValue") = strMnemonicVal
        Else
            Dim drVARS As DataRow
            drVARS = dsxVARS.Tables("MnemonicValues").NewRow
            drVARS("MnemonicName") = strMnemonicName
            drVARS("MnemonicValue") = strMnemonicVal
            dsxVARS.Tables("MnemonicValues").Rows.Add(drVARS)
        End If
    End Sub

End Class
