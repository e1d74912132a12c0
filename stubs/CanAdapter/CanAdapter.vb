' Stand-in for the PC-to-CAN USB adapter and its driver API (the CANLight and PCAN_USB classes,
' TCLightMsg, CANResult) that part 003 calls. There is no adapter here: the bus is kept in memory
' and joined to the simulated CANopen node in CanNode.vb. Members are only those 003 calls.

''' <summary>Return codes of the adapter calls; 0 is OK, the others are error bits.</summary>
Public Enum CANResult As Integer
    ERR_OK = 0
    ERR_BUSLIGHT = &H4
    ERR_BUSHEAVY = &H8
    ERR_BUSOFF = &H10
    ERR_QRCVEMPTY = &H20
End Enum

''' <summary>One CAN frame as CANLight reads and writes it.</summary>
Public Class TCLightMsg
    Public ID As Integer
    Public MsgType As Byte
    Public Len As Byte
    Public DATA(7) As Byte
End Class

''' <summary>The generic driver calls: send and receive frames on the open bus.</summary>
Public Class CANLight
    Public Shared Function Read(ByRef msg As TCLightMsg) As CANResult
        Dim f As TCLightMsg = Nothing
        Dim rc As CANResult = PCAN_USB.Take(f)
        If rc = CANResult.ERR_OK Then msg = f
        Return rc
    End Function

    Public Shared Function Write(msg As TCLightMsg) As CANResult
        Return PCAN_USB.Send(msg)
    End Function
End Class

''' <summary>The USB adapter's own calls: open at a bit-timing code, close, status, read.</summary>
Public Class PCAN_USB
    ''' <summary>What Status, Read and Write return while the bus is closed ("Port Closed").</summary>
    Private Const PortClosed As Integer = &H10000

    Public Enum MsgTypes As Byte
        MSGTYPE_STANDARD = 0
    End Enum

    Public Structure TPCANMsg
        Public ID As Integer
        Public MSGTYPE As Byte
        Public LEN As Byte
        Public DATA() As Byte
    End Structure

    Private Shared ReadOnly Received As New Queue(Of TCLightMsg)
    Private Shared BusOpen As Boolean
    Private Shared BusCode As Integer

    ''' <summary>Opens the bus at a BTR0BTR1 bit-timing code (e.g. &amp;H011C for 250 kbit/s).</summary>
    Public Shared Function Init(wBTR0BTR1 As Integer, Optional CANMsgType As Integer = 0) As CANResult
        SyncLock Received
            Received.Clear()
            BusOpen = True
            BusCode = wBTR0BTR1
        End SyncLock
        Return CANResult.ERR_OK
    End Function

    Public Shared Function Close() As CANResult
        SyncLock Received
            BusOpen = False
            Received.Clear()
        End SyncLock
        Return CANResult.ERR_OK
    End Function

    Public Shared Function Status() As CANResult
        Return If(BusOpen, CANResult.ERR_OK, CType(PortClosed, CANResult))
    End Function

    ''' <summary>Names the adapter and its driver, as the hardware-info button shows them.</summary>
    Public Shared Function VersionInfo(ByRef info As String) As CANResult
        info = "Simulated USB-CAN adapter, " & If(BusOpen, "bus open at BTR0BTR1 " & Hex(BusCode) & "h", "bus closed")
        Return CANResult.ERR_OK
    End Function

    Public Shared Function Read(ByRef msg As TPCANMsg) As CANResult
        Dim f As TCLightMsg = Nothing
        Dim rc As CANResult = Take(f)
        If rc = CANResult.ERR_OK Then
            msg.ID = f.ID
            msg.MSGTYPE = f.MsgType
            msg.LEN = f.Len
            msg.DATA = CType(f.DATA.Clone(), Byte())
        End If
        Return rc
    End Function

    Friend Shared Function Take(ByRef msg As TCLightMsg) As CANResult
        SyncLock Received
            If Not BusOpen Then Return CType(PortClosed, CANResult)
            If Received.Count = 0 Then Return CANResult.ERR_QRCVEMPTY
            msg = Received.Dequeue()
        End SyncLock
        Return CANResult.ERR_OK
    End Function

    ''' <summary>Puts a frame on the bus; the node hears it only at its own bit rate.</summary>
    Friend Shared Function Send(msg As TCLightMsg) As CANResult
        Dim replies As List(Of TCLightMsg)
        SyncLock Received
            If Not BusOpen Then Return CType(PortClosed, CANResult)
            If BusCode <> CanNode.Node.BaudCode Then Return CANResult.ERR_OK
            Dim copy As New TCLightMsg With {.ID = msg.ID, .MsgType = msg.MsgType, .Len = msg.Len, .DATA = CType(msg.DATA.Clone(), Byte())}
            replies = CanNode.Node.Hear(copy)
            For Each r As TCLightMsg In replies
                Received.Enqueue(r)
            Next
        End SyncLock
        Return CANResult.ERR_OK
    End Function
End Class
