' The Ethernet unit stand-in's cyber security (part of EthernetUnit.vb's module). It starts
' switched off and without a password, as a unit whose user switched it off. While it is on, the
' unit asks a connection not yet logged in for its password one second after a version reply,
' unless a request still waits for its key exchange: 146 ':' "CRY", or "OOB" while it holds none. The key exchange: 145 ':' 'P' 1, base, modulus
' and the program's 16 public keys, answered 145 ':' 'R' 1, base, modulus and the unit's; each
' pair of keys gives one byte of the AES key. The AES messages, 146 ':' tag type [IV(16) block(128)]:
'   "AES" 0  log in: the block, decrypted with that key, holds 1..15,0 and then the MD5 of the
'            password and salt twice; answered "CMP" where it matches what the unit holds, "NAK".
'   "AES" 1  set the password: out of the box, or logged in; the unit then resets (closes).
'   "DIS" 0  switch off, with a logged-in block; "DIS" 1 switch on again (the password stays).
'   "RST" 1  factory reset with the serial number: no password, switched on, reset; "SNB" for
'            another number. (The addresses it holds stay as they are.)
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Threading

Partial Module EthernetUnit
    Dim CryptoOn As Boolean = False
    Dim PasswordHash As Byte() = Nothing ' the block's bytes 16-47 that set it
    Dim Client As Socket ' the last connection on 503, with its key and log-in
    ReadOnly SharedKey(15) As Byte
    Dim LoggedIn As Boolean
    Dim Asking As Boolean ' a request waits for the key exchange

    Sub Connection(s As Socket)
        Client = s
        LoggedIn = False
        Asking = False
    End Sub

    Sub AskPassword()
        If Not CryptoOn Or LoggedIn Or Asking Then Return
        Asking = True
        Dim s As Socket = Client
        StartThread(Sub()
                        Thread.Sleep(1000)
                        Try
                            s.Send(Bytes(146, If(PasswordHash Is Nothing, ":OOB", ":CRY")))
                        Catch ex As Exception
                        End Try
                    End Sub)
    End Sub

    Function PowMod(b As Integer, e As Integer, m As Integer) As Byte
        Dim r As Integer = 1
        For k As Integer = 1 To e
            r = r * b Mod m
        Next
        Return CByte(r)
    End Function

    ''' <summary>The block's password hash, or Nothing where it does not decrypt to the fixed prefix.</summary>
    Function BlockHash(p As Byte()) As Byte()
        If p.Length < 150 Then Return Nothing
        Using aes As New RijndaelManaged With {.Key = SharedKey, .IV = Slice(p, 6, 16), .Mode = CipherMode.CBC, .Padding = PaddingMode.None}
            Dim block As Byte() = aes.CreateDecryptor().TransformFinalBlock(p, 22, 128)
            For i As Integer = 0 To 15
                If block(i) <> (i + 1) Mod 16 Then Return Nothing
            Next
            Return Slice(block, 16, 32)
        End Using
    End Function

    Function Matches(p As Byte()) As Boolean
        Dim hash As Byte() = BlockHash(p)
        Return hash IsNot Nothing AndAlso PasswordHash IsNot Nothing AndAlso hash.SequenceEqual(PasswordHash)
    End Function

    ''' <summary>The key exchange and the AES messages; Nothing where the packet is none of them.</summary>
    Function CryptoCommand(p As Byte()) As Byte()
        If p.Length = 22 AndAlso p(0) = 145 AndAlso p(2) = AscW("P"c) Then
            Asking = False
            Dim unitKeys(15) As Byte
            Dim rng As New Random()
            For i As Integer = 0 To 15
                Dim priv As Integer = rng.Next(1, 9)
                unitKeys(i) = PowMod(p(4), priv, p(5))
                SharedKey(i) = PowMod(p(6 + i), priv, p(5))
            Next
            Return Bytes(145, ":R", 1, p(4), p(5), unitKeys)
        End If
        If p.Length < 6 OrElse p(0) <> 146 Then Return Nothing
        Select Case Ascii.GetString(p, 2, 3) & p(5)
            Case "AES0"
                LoggedIn = Matches(p)
                Return Bytes(146, If(LoggedIn, ":CMP", ":NAK"))
            Case "AES1"
                If BlockHash(p) Is Nothing Or (PasswordHash IsNot Nothing And Not LoggedIn) Then Return Bytes(146, ":NAK")
                PasswordHash = BlockHash(p)
            Case "DIS0"
                If Not (LoggedIn And Matches(p)) Then Return Bytes(146, ":NAK")
                CryptoOn = False
                Return {}
            Case "DIS1"
                CryptoOn = True
                Return {}
            Case "RST1"
                If Ascii.GetString(p, 6, p.Length - 6) <> Serial Then Return Bytes(146, ":SNB")
                PasswordHash = Nothing
                CryptoOn = True
            Case Else
                Return Nothing
        End Select
        Client.Shutdown(SocketShutdown.Both) ' the reset
        Return {}
    End Function
End Module
