Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Text

Partial Module modEthernet
    ''' <summary>
    ''' Wraps one TCP socket (Sock1), a broadcast socket, a connectionless UDP socket and the
    ''' UdpClients used for transfers. Received data is raised through Receive on the thread of
    ''' SynchronizingObject, which must be set before any data arrives.
    ''' </summary>
    Public Class ClientSocket
        Inherits Component

#Region "Properties"


        Private Sock1 As Socket                      'Socket used for Transmit commands
        Private Sock_Broadcast As Socket
        Private Sock_UDP As Socket                  'Socket used to communicate using connectionless protocol
        Dim udpTx As New Net.Sockets.UdpClient()    'Trans socket
        Dim udpRx As New Net.Sockets.UdpClient()    'Rcv socket
        Dim udpRX2 As New Net.Sockets.UdpClient()   'Rcv socket2 (swap out of TFTP server
        Dim udpRX3 As New Net.Sockets.UdpClient()    'use is being discontinued, keep for stub-out
        Dim udpCl As Net.Sockets.UdpClient
        Private l_LocalEP As IPEndPoint            'Local Endpoint
        Private r_SenderEP As IPEndPoint            'Remote Endpoint
        Dim ThreadReceive As Thread
        Dim ThreadReceiveDisc As Thread
        Private iLocalTXport As Integer = 0

        Dim ucDiscData(MAX_RECVBUF - 1) As Byte

        'declare variables
        Dim blnCatchDebug As Boolean = False

        Private syncObject As ISynchronizeInvoke = Nothing
        Public blnPort69waiting As Boolean = False
        Public blnPort69Disc As Boolean = False
        ''' <summary>
        ''' Only the newest BeginReceive on Sock_Broadcast or Sock_UDP is honoured; completions from
        ''' sockets that were replaced or closed compare unequal and are discarded.
        ''' </summary>
        Private currentAynchResult As System.IAsyncResult 'Added to discard stale data 

        'Define object to synchronize the access to the socket object
        Private Shared _socketSyncObj As New ArrayList


#End Region
#Region "Procedures"


        Public Event Receive(ByVal receiveData() As Byte) ' This event occurs when data is received
        Public Event Connected(ByVal connected As Boolean, ByVal sock As Socket) ' This event occurs when the connected status of the socket changes 

        Public Sub Disconnect(Optional blnTFTPsrv As Boolean = False)           'Close socket
            Try


                If blnTFTPsrv = True Then   'Call to close tftp server
                    udpRx.Close()           'Close listen port
                    Try
                        udpRX2.Close()      'Close translated port
                    Catch

                    End Try

                    ' With blnTFTPsrv True, ThreadReceive must exist; an exception here skips the
                    ' TCP close and the crypto reset below.
                    ThreadReceive.Abort()   'Kill thread
                End If

                ' When the socket is connected, close the socket and fire the connectedEvent with false parameter value
                If IsConnected() Then
                    ' _socketSyncObj is Shared, so this lock also serialises every other
                    ' ClientSocket instance.
                    SyncLock _socketSyncObj

                        ' Shut down the socket prior to closing
                        Sock1.Shutdown(SocketShutdown.Both)
                        Sock1.Close()
                        Sock1 = Nothing

                        ' Sock1 is Nothing by now, so IsConnected is False and Connected(False) is
                        ' always raised, with Nothing as the socket.
                        If (Not IsConnected()) Then
                            ' Raise connected event
                            RaiseEvent Connected(False, Sock1)
                        End If
                    End SyncLock
                End If
                ' Cleared on every Disconnect that gets this far, whether or not TCP was
                ' connected.
                g_CryptoAuthIsGood = 0  'don't leave an 'AuthisGood = true as a socket global to be used by other devices.
            Catch excep As Exception
                If blnCatchDebug = True Then
                    MsgBox(excep.ToString, MsgBoxStyle.Critical, "Socket couldn't close, <THREAD>")
                End If
            End Try
        End Sub
        ''' <summary>
        ''' When not connected the data is dropped and Connected(False) is raised instead.
        ''' Returns True when the data went out.
        ''' </summary>
        Public Function Send(ByVal data() As Byte) As Boolean      'Send a message using the socket
            ' modified

            If Not IsConnected() Then
                ' Raise connected event
                RaiseEvent Connected(False, Sock1)
            Else
                'Synchronize the access to the socket object
                SyncLock _socketSyncObj
                    Sock1.Send(data, data.Length, SocketFlags.None)
                End SyncLock
                Return True
            End If

        End Function
        ''' <summary>
        ''' Only stores the endpoint; every socket created later binds to it, so call this before
        ''' Broadcast, the Connectionless methods or Connect.
        ''' </summary>
        Public Sub Bind(ByVal l_EP As IPEndPoint)                  'Set Local address and port number binding
            l_LocalEP = l_EP
        End Sub
        Public Sub Broadcast(ByVal r_EP As IPEndPoint)             'Socket to be used to send a unique UDP message
            Dim StrS As String = "SEMUSA6102"
            Dim bytS(9) As Byte                                     'Max
            Dim MyEncoder As UTF8Encoding = New UTF8Encoding()

            Try
                If Sock_UDP Is Nothing Then

                Else
                    ' The broadcast socket binds to the same local endpoint, so Sock_UDP must be
                    ' closed first.
                    Sock_UDP.Shutdown(SocketShutdown.Both)
                    Sock_UDP.Close()
                    Sock_UDP = Nothing

                End If

                ' GetBytes returns a new 10-byte array; the bytS(9) allocation above is not kept.
                bytS = MyEncoder.GetBytes(StrS)

                ' An earlier broadcast that no unit answered left its socket bound to the same endpoint.
                ' Its pending receive is marked stale first, as closing completes it.
                If Sock_Broadcast IsNot Nothing Then currentAynchResult = Nothing : Sock_Broadcast.Close()

                Sock_Broadcast = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
                Sock_Broadcast.EnableBroadcast = True

                Sock_Broadcast.Bind(l_LocalEP) 'Identify Local Port as number agreed

                Sock_Broadcast.SendTo(bytS, SocketFlags.None, r_EP)


                Dim bytRs(MAX_RECVBUF - 1) As Byte '' data size

                ' The buffer is passed as state so the callback can trim it to the received
                ' length.
                currentAynchResult = Sock_Broadcast.BeginReceive(bytRs, 0, bytRs.Length, SocketFlags.None, AddressOf AxWinsock1_DataArrival, bytRs)

            Catch ex As Exception
                MsgBox(ex.ToString)

            End Try

        End Sub
        Public Sub Connectionless_Resp(ByVal r_EP As IPEndPoint, ByVal data() As Byte) ' Send a message using Connectionless protocol
            ' local function, not global to ClientSocket Class

            Dim bytRs(MAX_RECVBUF - 1) As Byte '' data size

            Try
                ' Needs the Sock_UDP created by Connectionless_send; otherwise the exception is
                ' only shown.
                Sock_UDP.SendTo(data, SocketFlags.None, r_EP) 'send LAN 82/C0 ASCII String
                'Clear Local Binding
                Sock_UDP.Dispose()

                'Connection Connectionless reassigned "EP"
                Sock_UDP = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
                ' The old socket is disposed first; binding the same local endpoint while it is
                ' open fails with address in use.
                Sock_UDP.Bind(l_LocalEP) 'Identify Local Port as number agreed


                r_SenderEP = New IPEndPoint(netRemoteIP, 0)
                ' Replacing currentAynchResult marks the disposed socket's pending receive as
                ' stale.
                currentAynchResult = Sock_UDP.BeginReceive(bytRs, 0, bytRs.Length, SocketFlags.None, AddressOf AxWinsock1_DataArrival, bytRs) 'run once to clear

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End Sub

        ''******************************************************************************************************************************
        Public Sub Connectionless_send(ByVal r_EP As IPEndPoint, ByVal data() As Byte, Optional blnUpg As Boolean = False) ' Send a message using Connectionless protocol
            ' primary connection start, first interaction with device
            Dim bytRs(MAX_RECVBUF - 1) As Byte '' data size
            ' This Static local hides the module-level blnUpgInProg, so clearing it here does not
            ' change the flag ListenUDP reads.
            Static blnUpgInProg As Boolean

            Try
                'Clear Any upgrades
                If blnUpg = True Then

                Else
                    blnUpgInProg = False
                End If

                ' Closed first because it is bound to the same local endpoint as the new Sock_UDP.
                If Sock_Broadcast Is Nothing Then

                Else
                    ' Shut down the socket prior to closing
                    Sock_Broadcast.Shutdown(SocketShutdown.Both)
                    Sock_Broadcast.Close()
                    Sock_Broadcast = Nothing
                End If

                ' An earlier send's Sock_UDP is bound to the same local endpoint as well. Its pending
                ' receive is marked stale first, as closing completes it.
                If Sock_UDP IsNot Nothing Then currentAynchResult = Nothing : Sock_UDP.Close()

                'reassign to new connectionless in this use connection
                Sock_UDP = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
                Sock_UDP.Bind(l_LocalEP) 'Identify Local Port as number agreed

                'Synchronize the access to the socket object
                SyncLock _socketSyncObj
                    Sock_UDP.SendTo(data, SocketFlags.None, r_EP) 'send LAN 82/C0 ASCII String. Set for EC string
                End SyncLock


                ' start asynch to await new string response
                currentAynchResult = Sock_UDP.BeginReceive(bytRs, 0, bytRs.Length, SocketFlags.None, AddressOf AxWinsock1_DataArrival, bytRs) 'run once to clear

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End Sub
        ''' <summary>
        ''' Send only; no receive is started, so replies are not read through Sock_UDP.
        ''' </summary>
        Public Sub Connectionless_Multicast(ByVal r_EP As IPEndPoint, ByVal data() As Byte)           ' Send a message using Connectionless protocol
            ' modified for multicast to connectionless IP
            ' local function, not global to ClientSocket Class

            Dim bytRs(MAX_RECVBUF - 1) As Byte '' data size

            Try
                ' A socket that Broadcast or an earlier send left is bound to the same local
                ' endpoint, so it is closed first, its pending receive marked stale.
                If Sock_Broadcast IsNot Nothing Then currentAynchResult = Nothing : Sock_Broadcast.Close() : Sock_Broadcast = Nothing
                If Sock_UDP IsNot Nothing Then currentAynchResult = Nothing : Sock_UDP.Close()

                'reassign to new connectionless in this use connection
                Sock_UDP = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
                Sock_UDP.Bind(l_LocalEP) 'Identify Local Port as number agreed
                'Synchronize the access to the socket object
                SyncLock _socketSyncObj
                    Sock_UDP.SendTo(data, SocketFlags.None, r_EP) 'send LAN 82/C0 ASCII String. Set for EC string
                End SyncLock

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End Sub
        Public Sub ListenUDP()
            Dim bytRs(MAX_RECVBUF - 1) As Byte '' data size

            Try
                ' Reads the module-level blnUpgInProg, not the Static in Connectionless_send.
                If blnUpgInProg = False Then
                    blnPort69waiting = True

                    ' Binds port 69 on all local addresses; fails if another program holds it.
                    udpRx = New Net.Sockets.UdpClient(69)

                    r_SenderEP = New IPEndPoint(netRemoteIP, 0)

                    ThreadReceive = New Threading.Thread(AddressOf Receive_UDP)
                    ThreadReceive.IsBackground = True ' Mono leaves a receive on a closed socket blocked; the program still ends
                    ThreadReceive.Start()
                Else
                    ' The swap thread reads udpRX2, not this client.
                    udpRx = New Net.Sockets.UdpClient(503)  'added array off 503 for check

                    r_SenderEP = New IPEndPoint(netRemoteIP, 0)

                    ThreadReceive = New Threading.Thread(AddressOf Recieve_UDP_SWAP)
                    ThreadReceive.Start()
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End Sub
        Public Sub ListenUDP_Disc()
            Dim bytRs(MAX_RECVBUF - 1) As Byte '' data size

            Try
                ' Frees port 68 and stops the previous listener before rebinding; on the first
                ' call there is no thread and the exception is ignored.
                udpRX3.Close()
                Try
                    ThreadReceiveDisc.Abort()
                Catch ex As Exception

                End Try

                ' Receive_DISC ignores data unless this is True.
                blnPort69Disc = True
                udpRX3 = New Net.Sockets.UdpClient(68)
                udpRX3.EnableBroadcast = True
                r_SenderEP = New IPEndPoint(netRemoteIP, 0)
                ThreadReceiveDisc = New Threading.Thread(AddressOf Receive_DISC)
                ThreadReceiveDisc.Start()

                ' This asynchronous receive delivers the datagram; Receive_DISC does not rearm it,
                ' so one datagram is read per call.
                udpRX3.BeginReceive(AddressOf Receive_DISC, bytRs)

            Catch ex As Exception

            End Try
        End Sub
        Public Sub ThreadUDPstat(ByVal blnStrt As Boolean)

            Try
                If blnStrt = True Then

                    ' A thread that has already been started cannot be started again; that throws
                    ' and is shown.
                    ThreadReceive.Start()
                Else
                    ThreadReceive.Abort()

                End If

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End Sub
        Private Sub Receive_DISC(ByVal asyncRes As IAsyncResult) ' Receive a Connectionless message via Ethernet UDP, Call when Port69 expected data is arrival. New 6/28/2018
            Dim iB As Integer
            Dim buf() As Byte
            Try
                If blnPort69Disc = True Then
                    buf = udpRX3.EndReceive(asyncRes, r_SenderEP)
                    iB = buf.Length
                    ' Empty datagrams are dropped.
                    If iB > 0 Then
                        Dim MyCallback As New RaiseReceiveEvent(AddressOf OnReceive)
                        ' Invoke blocks until OnReceive has run on the synchronizing thread.
                        syncObject.Invoke(MyCallback, New Object() {buf})
                    End If

                End If

            Catch ex As ThreadAbortException
                ' Sock.BeginReceive is interrupted by DisConnect()'s Socket.EndReceive(), 
                ' then ThreadAbortException is thrown as swallow the exception
                Exit Try
            Catch ex2 As Exception
                ' Handle the exception 
            End Try

        End Sub
        Private Sub Recieve_UDP_SWAP() ' total revamp, listen for device communation via a new port#, when that's in, go back to 504 to handle it
            Dim iB As Integer
            Dim buf() As Byte
            Dim l_port As Integer

            Try            'Catch exceptions in task thread 
                If blnDynamicLocalPort = False Then
                    l_port = TFTP_DATA_PORT
                Else
                    l_port = iLocalTXport
                End If

                Try
                    ' Blocks until udpRX2, the client created by Send_UDP, gets a datagram.
                    buf = udpRX2.Receive(r_SenderEP)    'Rcv 503 characters
                Catch
                    ' On any receive error nothing is raised and listening restarts.
                    GoTo GetFrvr

                End Try

                ' udpRX2 serves a single reply; the next Send_UDP creates a new one.
                udpRX2.Close()
                l_port = 0   'Select next port
                r_RemEPxfer = r_SenderEP

                iB = buf.Length

                If iB > 0 Then

                    Dim MyCallback As New RaiseReceiveEvent(AddressOf OnReceive)
                    'Invoke on the synchronization object to call the OnReceive method and synchronize the thread

                    syncObject.Invoke(MyCallback, New Object() {buf})
                End If

            Catch ex As ThreadAbortException    ' Exit Thread when Winsock1's Disconnect method is called
                ' Sock.BeginReceive is interrupted by DisConnect()'s Socket.EndReceive(), 
                ' then ThreadAbortException is thrown as swallow the exception
                Exit Sub
            Catch ex2 As Exception
                ' Handle the exception 
                MsgBox(ex2.ToString)
            End Try

' Every path except a thread abort restarts this listener, so it runs until Disconnect aborts
' ThreadReceive.
GetFrvr:
            Try


                ThreadReceive = New Threading.Thread(AddressOf Recieve_UDP_SWAP)
                ThreadReceive.Start()


            Catch ex3 As Exception
                ' Handle the exception 
                If blnFACTORY = True Then
                    MsgBox(ex3.ToString)
                End If

            End Try
        End Sub
        Private Sub Receive_UDP() ' Receive a Connectionless message via Ethernet Port Scheme, Call when expected data is arrival, change from AxWinsock1_DataArrival to Receive_UDP

            Dim iB As Integer
            ' Stays empty in the discovery branch, which receives nothing and so raises nothing.
            Dim buf() As Byte = {}
            Dim l_port As Integer
            Try
                If blnPort69waiting = True Then
                    ' Port 69 is read once; clearing the flag sends the next thread to the udpRX2
                    ' branch.
                    buf = udpRx.Receive(r_SenderEP) 'Rcv 504
                    blnPort69waiting = False
                    udpRx.Close()
                ElseIf blnPort69Disc = True Then
                    blnPort69Disc = False
                    udpRX3.Close()
                Else

                    If blnDynamicLocalPort = False Then
                        l_port = TFTP_DATA_PORT
                    Else
                        l_port = iLocalTXport
                    End If

                    ' A reply that sent nothing leaves udpRX2 closed (or never bound), so there is no
                    ' transfer to follow: the server waits for the next request on port 69 again.
                    If udpRX2.Client Is Nothing OrElse Not udpRX2.Client.IsBound Then ListenUDP() : Exit Sub

                    ' UdpClient.Receive overwrites its endpoint argument with the sender, so the
                    ' address and port set here filter nothing.
                    Dim EP68 As IPEndPoint = New IPEndPoint(IPAddress.Parse("192.168.33.1"), l_port) 'Rcv 504
                    buf = udpRX2.Receive(EP68) 'Rcv 504

                    udpRX2.Close()
                    l_port = 0   'Select next port

                End If
                ' Only the port 69 branch updates r_SenderEP; after the udpRX2 branch r_RemEPxfer
                ' keeps the sender of an earlier receive.
                r_RemEPxfer = r_SenderEP
                iB = buf.Length

                If iB > 0 Then

                    Dim MyCallback As New RaiseReceiveEvent(AddressOf OnReceive)
                    syncObject.Invoke(MyCallback, New Object() {buf})
                End If

            Catch ex As ThreadAbortException
                ' Sock.BeginReceive is interrupted by DisConnect()'s Socket.EndReceive(), 
                ' then ThreadAbortException is thrown as swallow the exception
                Exit Sub
            Catch ex2 As Exception
                ' Handle the exception 
                MsgBox(ex2.ToString)
            End Try

            ' Starts a new listener after each datagram or non-abort error.
            Try
                ThreadReceive = New Threading.Thread(AddressOf Receive_UDP)
                ThreadReceive.IsBackground = True ' Mono leaves a receive on a closed socket blocked; the program still ends
                ThreadReceive.Start()


            Catch ex3 As Exception
                ' Handle the exception 
                MsgBox(ex3.ToString)
            End Try


        End Sub
        Public Function Send_UDP(ByVal r_EP As IPEndPoint, ByVal data() As Byte) As Integer ' Send a message using UDP
            'add mechanism to wait until udpTX.Close() is complete
            Dim iRtn As Integer = 0
            Dim iBufSz As Integer
            Try

                If blnDynamicLocalPort = False Then

                    ' iBufSz holds a local port, not a buffer size: the fixed 504, or 0 for a
                    ' system-assigned port.
                    iBufSz = TFTP_DATA_PORT

                Else
                    iBufSz = 0
                End If

                'Bind to port based on request (504 or 0)
                Dim tempEP As IPEndPoint = New IPEndPoint(l_LocEPxfer.Address, iBufSz)

                If udpRX2.Client Is Nothing Then

                Else                                    'I/O Readjust, existing udp2 must be closed with no exception.
                    udpRX2.Close()

                    ' Busy-waits up to about 5 seconds of Timer for the old client to let go of
                    ' its port before a new client binds.
                    Dim IOdly As Double = DateAndTime.Timer
                    Do While DateAndTime.Timer - IOdly < 5
                        Try
                            If udpRX2.Client Is Nothing Then
                                Exit Do
                            End If
                        Catch

                        End Try

                    Loop

                End If


                Dim tempUDPtx As UdpClient



                Try
                    tempUDPtx = New UdpClient(tempEP)
                    ' Connecting a UDP client sets the default destination for Send and makes the
                    ' socket deliver only datagrams from r_EP.
                    tempUDPtx.Connect(r_EP)

                    Dim temlocEP As IPEndPoint = DirectCast(tempUDPtx.Client.LocalEndPoint, IPEndPoint)
                    ' With port 0 the system picks the local port; it is read back here so the
                    ' receive threads know it.
                    iLocalTXport = temlocEP.Port    'Added for dynamic local ports

                    UDP_Connected = True

                    iRtn = tempUDPtx.Send(data, data.Length)  ' data sent

                    ' The sending client becomes udpRX2, so the device's reply is read on the same
                    ' local port it saw as the source.
                    udpRX2 = tempUDPtx   ' reroute
                Catch ex As Exception
                    MsgBox("Error binding socket. Only one usage of socket address: " & tempEP.ToString & _
                           "is permitted." & vbNewLine & "Check for multiple connections or instances of this utility." & Environment.NewLine & _
                           Environment.NewLine & "      Close and restart utility if needed.", MsgBoxStyle.Exclamation, "Initialization of client to end point failure.")
                End Try

            Catch ex As Exception
                MsgBox(ex.ToString)

            End Try

            ' Bytes sent; 0 after any bind or send failure.
            Return iRtn

        End Function
        ''' <summary>
        ''' Clears Sock_UDP and Sock_Broadcast first, because while either exists
        ''' AxWinsock1_DataArrival discards TCP completions as stale. Returns True once the first
        ''' receive is armed.
        ''' </summary>
        Public Function Connect(ByVal endPoint As IPEndPoint) As Boolean 'Establish a socket connection using TCP
            Dim buf() As Byte
            Try
                'Clear Any Socket_UDP
                If Sock_UDP Is Nothing Then

                Else
                    ' Shut down the socket prior to closing
                    Sock_UDP.Shutdown(SocketShutdown.Both)
                    Sock_UDP.Close()
                    Sock_UDP = Nothing
                End If

                If Sock_Broadcast Is Nothing Then

                Else
                    ' Shut down the socket prior to closing
                    Sock_Broadcast.Shutdown(SocketShutdown.Both)
                    Sock_Broadcast.Close()
                    Sock_Broadcast = Nothing
                End If


                Sock1 = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)

                Sock1.Bind(l_LocalEP) 'Identify Local Port as number agreed

                Sock1.Connect(endPoint)
                If IsConnected() Then
                    RaiseEvent Connected(True, Sock1)
                End If
            Catch excep As Exception
                ' With blnCatchDebug False a failed connect returns False; with it True execution
                ' falls through to BeginReceive on the failed socket.
                If Not blnCatchDebug Then
                    MsgBox(excep.Message.ToString)
                    If Not IsConnected() Then
                        RaiseEvent Connected(False, Sock1)
                    End If
                    ' The failed socket is closed, so a retry leaves none open behind it.
                    If Sock1 IsNot Nothing Then Sock1.Close() : Sock1 = Nothing
                    Return False
                Else
                    MsgBox(excep.ToString)
                End If

            End Try

            buf = New Byte(MAX_RECVBUF - 1) {}
            Try
                Sock1.BeginReceive(buf, 0, buf.Length, SocketFlags.None, AddressOf AxWinsock1_DataArrival, buf)
            Catch excep As Exception
                If Not blnCatchDebug Then
                    MsgBox(excep.Message.ToString)
                Else
                    MsgBox(excep.ToString)
                End If

                'If Socket enters exception, call ConnectionCloses
                If Not IsConnected() Then
                    RaiseEvent Connected(False, Sock1)
                End If

                Return False
            End Try
            Return True
        End Function
        ''' <summary>
        ''' Poll(1 µs, SelectRead) is also true after the peer closes; together with Available = 0
        ''' that is read as closed, so an orderly shutdown by the device also gives False.
        ''' </summary>
        Public Function IsConnected() As Boolean 'Return a value indicating wether or not Sock1 is connected
            Dim ready As Boolean

            If Sock1 Is Nothing Then
                Return False

            End If

            SyncLock _socketSyncObj
                ' Disconnect, holding this lock, may set Sock1 to Nothing while this waits for it.
                If Sock1 Is Nothing Then Return False
                ready = Sock1.Poll(1, SelectMode.SelectRead)

                ' Added checking for not being disposed, Sock1 is Nothing assigned or not in the Disconnect Method
            End SyncLock

            ' Disconnect may set Sock1 to Nothing between the two locks.
            If Sock1 Is Nothing Then
                Return False

            End If

            Dim dataAvailable As Integer
            SyncLock _socketSyncObj
                dataAvailable = Sock1.Available

            End SyncLock
            If ready And dataAvailable = 0 Then
                Return False
            Else
                Return True
            End If
        End Function
        ''' <summary>
        ''' Completion callback shared by Sock1, Sock_Broadcast and Sock_UDP. While Sock_Broadcast
        ''' or Sock_UDP exists, any result other than currentAynchResult returns early, TCP receives
        ''' included, so Connect clears both sockets first.
        ''' </summary>
        Private Sub AxWinsock1_DataArrival(ByVal arResult As IAsyncResult) ' does Recieve and call Receive even for Connected Socket function

            Dim iB As Integer
            Dim strReceive As String
            Dim iBroadcast As Boolean = False
            Dim iUDP As Boolean = False

            ' During an upgrade the completion is dropped without EndReceive and no new receive is
            ' started, so that socket stays silent until the next Begin call.
            If blnUGinProc = True Then
                GoTo OutCount
            End If
            iB = 0
            strReceive = ""
            Dim buffer As Byte() = DirectCast(arResult.AsyncState, Byte())

            Try
                If Sock1 Is Nothing Then

                Else
                    Try
                        ' A result from another socket makes this EndReceive throw; the exception
                        ' is swallowed and iB stays 0 until the branch that owns the result sets
                        ' it.
                        iB = Sock1.EndReceive(arResult) '
                    Catch ex As Exception
                    End Try
                End If

                If Sock_Broadcast Is Nothing Then

                Else
                    If arResult Is currentAynchResult Then
                        Try
                            iB = Sock_Broadcast.EndReceive(arResult)
                        Catch ex As Exception
                        End Try

                        iBroadcast = True
                    Else
                        'Added to discard stale data
                        Return
                    End If
                End If

                If Sock_UDP Is Nothing Then

                Else
                    If arResult Is currentAynchResult Then
                        Try
                            iB = Sock_UDP.EndReceive(arResult)  '

                        Catch ex As Exception
                            'Rcving on port 0
                        End Try
                        iUDP = True
                    Else
                        'Added to discard stale data
                        Return
                    End If
                End If

                If iB > 0 Then

                    ' Trims the 1024-byte buffer to the bytes read, e.g. a 37-byte reply becomes a
                    ' 37-element array.
                    ReDim Preserve buffer(iB - 1)


                    Dim MyCallback As New RaiseReceiveEvent(AddressOf OnReceive)
                    syncObject.Invoke(MyCallback, New Object() {buffer})
                    ' A broadcast takes only its first non-empty reply; the socket is closed right
                    ' after, so devices answering later are not read.
                    If iBroadcast Then
                        iBroadcast = False
                        Sock_Broadcast.Shutdown(SocketShutdown.Both)
                        Sock_Broadcast.Close()
                        Sock_Broadcast = Nothing
                        Exit Sub
                    ElseIf iUDP Then
                        iUDP = False
                        ' A fresh buffer is needed because the previous one now belongs to the
                        ' Receive handlers.
                        buffer = New Byte(MAX_RECVBUF - 1) {}
                        currentAynchResult = Sock_UDP.BeginReceive(buffer, 0, buffer.Length, SocketFlags.None, AddressOf AxWinsock1_DataArrival, buffer)
                        Exit Sub
                    End If
                End If

                ' For the broadcast and UDP sockets an empty read ends here without a new receive.
                If Not (iBroadcast Or iUDP) Then        '' only do this for the connected socket
                    ' Call  when nothing is returned on socket
                    If Not IsConnected() Then

                        ' Raise connected event with false.
                        ' Call this when socket fails and is not returned when IsConnected is called
                        Dim MyConnCallback As New RaiseConnectedEvent(AddressOf OnConnected)
                        syncObject.Invoke(MyConnCallback, New Object() {False})
                    Else
                        ' modified
                        ' Continue listening on the socket, when no data is read in
                        buffer = New Byte(MAX_RECVBUF - 1) {}
                        Try
                            Sock1.BeginReceive(buffer, 0, buffer.Length, SocketFlags.None, AddressOf AxWinsock1_DataArrival, buffer)
                        Catch ex As Exception
                            MsgBox(ex.ToString)
                            If Not IsConnected() Then
                                Dim MyConnCallback As New RaiseConnectedEvent(AddressOf OnConnected)
                                syncObject.Invoke(MyConnCallback, New Object() {False})
                            End If
                        End Try

                    End If
                End If

            Catch excep As Exception

                MsgBox(excep.ToString)

            End Try
OutCount:
        End Sub
        Public Property SynchronizingObject() As ISynchronizeInvoke
            ' Returns the object used to synchronize Control method and event handler calls issued 
            ' from different threads. 
            Get
                ' At design time it defaults to the root component of the designer.
                If syncObject Is Nothing And Me.DesignMode Then
                    Dim designer As IDesignerHost = DirectCast(Me.GetService(GetType(IDesignerHost)), IDesignerHost)

                    If Not designer Is Nothing Then
                        syncObject = DirectCast(designer.RootComponent, ISynchronizeInvoke)
                    End If
                End If
                Return syncObject
            End Get
            Set(ByVal value As ISynchronizeInvoke)
                ' It is too late to change the synchronizing object once the control's handle has been created.
                If Not Me.DesignMode Then
                    ' At run time it can be set once; assigning the same object again is allowed.
                    If syncObject IsNot Nothing And syncObject IsNot value Then
                        Throw New Exception("Error MG10006: Property can't be set at run time!")
                    Else
                        'Store the syncObject value in case the handle is already created
                        syncObject = value
                    End If
                End If
            End Set
        End Property
        Protected Overridable Sub OnReceive(ByVal receivedData() As Byte) ' Raises the Receive event.
            RaiseEvent Receive(receivedData)
        End Sub
        Protected Overridable Sub OnConnected(ByVal connected As Boolean) ' Raises the Connected event.
            RaiseEvent Connected(connected, Sock1)
        End Sub


        ' Defines the RaiseReceiveEvent delegate
        Private Delegate Sub RaiseReceiveEvent(ByVal receiveData() As Byte)

        ' Defines the RaiseConnectedEvent delegate
        Private Delegate Sub RaiseConnectedEvent(ByVal connected As Boolean)


#End Region
    End Class
End Module
