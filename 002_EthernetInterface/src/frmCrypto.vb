Imports System.Text
Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Handles the password dialog for a network device link: it derives AES keys, runs a small
''' Diffie-Hellman style exchange and sends the password. DH_Primes_sel picks a base and modulus,
''' DH_Keys_sel fills 16 private/public key pairs, and DH_Shared_Sec combines the peer's public
''' values into g_arySharedKy. The send and set buttons store a fresh IV in g_aryGUIaesIV, encrypt
''' the hashed password with the shared key, and hand off to frmMain. The shared globals must be
''' filled in that order before anything is encrypted, because each encrypt or decrypt call reads
''' the key and IV straight from the globals.
''' </summary>
Public Class frmCrypto

#Region "Crypto variable dec"

#Region "Structs"
    ''' <summary>
    ''' Groups a key, IV and input/output buffers; crypto_ivec_gen resizes and fills only
    ''' aes_ini_vec.
    ''' </summary>
    Structure _ST_AES_PKG
        Dim aes_key() As Byte
        Dim aes_ini_vec() As Byte
        Dim aes_data_in() As Byte
        Dim aes_data_out() As Byte
    End Structure
#End Region

    ''' <summary>
    ''' Appended to the typed password before hashing, so the derived key depends on both.
    ''' </summary>
    Dim g_aes_salt_def As String = "SALT_PLACEHOLDER"
    ''' <summary>
    ''' Target of the IV test button; crypto_ivec_gen writes its IV through ByRef.
    ''' </summary>
    Dim g_aes_pack As _ST_AES_PKG
#End Region

#Region "Form actions"

    ''' <summary>
    ''' Runs after every close path, including the Me.Close calls at the end of the send and set
    ''' handlers.
    ''' </summary>
    Private Sub frmCrypto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'called on both close using X and override X after successful comm
        If (frmMain.cmdConnect.Text = "Disconnect") Then
            ' frmMain's connect button reads "Disconnect" while a link is up, so the version is
            ' only read back over an open link.
            frmMain.ReadAppVer()
        End If
    End Sub

    Private Sub frmCrypto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtAuthPW.Enabled = True
            ' Puts the cursor in the password box so Enter can trigger txtAuthPW_KeyPress at once.
            txtAuthPW.Select()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
#End Region

#Region "Crypto subroutines and functions"
    'Subroutine to encrypt a text
    ''' <summary> The hash of the passphrase is packed behind a fixed prefix and encrypted with the shared key and IV </summary>
    ''' <param name="input">Text to encrypt</param>
    ''' <param name="pass">Passphrase to base key on</param>
    Public Function AES_Encrypt_str(ByVal input As String, ByVal pass As String) As String
        ' The ciphertext is built from a fixed 16-byte prefix and the passphrase hash, and
        ' encrypted with the shared key and current IV.
        Dim hash As New MD5CryptoServiceProvider() 'MD5 is 128 bit 
        Dim passwordBytes As Byte() = New Byte(15) {1, 2, 3, 4, 5, 6, 7, 8, _
            9, 10, 11, 12, 13, 14, 15, 0}

        Dim AES As New RijndaelManaged()
        Dim bytesEncrypted As Byte()
        Dim bytesToBeEncrypted As Byte()

        Try

            ' MD5 yields 16 bytes, so the 32-byte key holds the same hash twice: bytes 0-15 and
            ' 16-31 are equal.
            Dim key(31) As Byte
            Dim bb As Byte()
            bb = hash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(pass))
            System.Array.Copy(bb, 0, key, 0, 16)
            System.Array.Copy(bb, 0, key, 16, 16)

            AES.Mode = CipherMode.CBC
            ' AES.Key accepts only 16, 24 or 32 bytes, so g_arySharedKy must be one of those
            ' lengths or the setter throws into the Catch.
            AES.Key = g_arySharedKy   'updated upon key exchange
            AES.IV = g_aryGUIaesIV   '(default) will be updated in dialog

            Dim AES_encryptor As ICryptoTransform
            AES_encryptor = AES.CreateEncryptor(AES.Key, AES.IV)

            ' The plaintext is a fixed 128 bytes: 16 prefix bytes, then 32 key bytes at offset 16,
            ' then 80 zero bytes.
            ReDim bytesToBeEncrypted(127)
            Array.Copy(passwordBytes, 0, bytesToBeEncrypted, 0, passwordBytes.Length)
            Array.Copy(key, 0, bytesToBeEncrypted, passwordBytes.Length, key.Length)
            ' Needs g_aryDEBUG to hold at least 128 bytes; a shorter array throws, and the
            ' function then returns "".
            Array.Copy(bytesToBeEncrypted, g_aryDEBUG, bytesToBeEncrypted.Length)

            Using memstream As New MemoryStream()
                Using cryptostream As New CryptoStream(memstream, AES_encryptor, CryptoStreamMode.Write)
                    cryptostream.Write(bytesToBeEncrypted, 0, bytesToBeEncrypted.Length)
                    ' With the default PKCS7 padding, 128 bytes is a whole number of blocks, so a
                    ' full padding block is added and the ciphertext is 144 bytes.
                    cryptostream.FlushFinalBlock()
                    bytesEncrypted = memstream.ToArray
                End Using
            End Using
            g_ucResult = bytesEncrypted

            ' 144 bytes encode to 192 Base64 characters.
            Return (Convert.ToBase64String(g_ucResult))

        Catch ex As Exception
            MsgBox(ex.ToString)
            ' An empty string marks failure, after the exception has been shown to the user.
            Return ""
        Finally
            If (Not (AES Is Nothing)) Then
                DirectCast(AES, IDisposable).Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Same payload and key handling as AES_Encrypt_str, but it returns the 144 raw ciphertext
    ''' bytes instead of Base64.
    ''' </summary>
    Public Function AES_Encrypt_byte(ByVal input() As Byte, ByVal pass As String) As Byte()

        Dim hash As New MD5CryptoServiceProvider() 'MD5 is 128 bit 

        Dim passwordBytes As Byte() = New Byte(15) {1, 2, 3, 4, 5, 6, 7, 8, _
            9, 10, 11, 12, 13, 14, 15, 0}

        Dim AES As New RijndaelManaged()
        Dim bytesEncrypted As Byte()
        Dim bytesToBeEncrypted As Byte()

        Try
            ' 32-byte key made from the 16-byte passphrase hash copied twice.
            Dim key(31) As Byte
            Dim bb As Byte()
            bb = hash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(pass))
            System.Array.Copy(bb, 0, key, 0, 16)
            System.Array.Copy(bb, 0, key, 16, 16)

            AES.Mode = CipherMode.CBC
            AES.Key = g_arySharedKy   'updated upon key exchange
            AES.IV = g_aryGUIaesIV   '(default) will be updated in dialog

            Dim AES_encryptor As ICryptoTransform
            AES_encryptor = AES.CreateEncryptor(AES.Key, AES.IV)

            ReDim bytesToBeEncrypted(127)  'always max input byte array
            Array.Copy(passwordBytes, 0, bytesToBeEncrypted, 0, passwordBytes.Length)
            Array.Copy(key, 0, bytesToBeEncrypted, passwordBytes.Length, key.Length)
            ' Copies the plaintext to g_aryDEBUG before it is encrypted.
            Array.Copy(bytesToBeEncrypted, g_aryDEBUG, bytesToBeEncrypted.Length)

            Using memstream As New MemoryStream()
                Using cryptostream As New CryptoStream(memstream, AES_encryptor, CryptoStreamMode.Write)
                    cryptostream.Write(bytesToBeEncrypted, 0, bytesToBeEncrypted.Length)
                    cryptostream.FlushFinalBlock()
                    bytesEncrypted = memstream.ToArray
                End Using
            End Using

            ' The caller gets the ciphertext both from the return value and from g_ucResult.
            g_ucResult = bytesEncrypted

            Return bytesEncrypted

        Catch ex As Exception
            MsgBox(ex.ToString)
            ' On failure the input array is returned unchanged, so the caller gets back bytes that
            ' were never encrypted.
            Return input
        Finally
            If (Not (AES Is Nothing)) Then
                DirectCast(AES, IDisposable).Dispose()
            End If
        End Try

    End Function

    ''' <summary> Decrypts with the shared key // returns byte[] output </summary>
    ''' <param name="input">encrypted bytes</param>
    ''' <param name="pass">password text</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AES_Decrypt_byte(ByVal input() As Byte, ByVal pass As String) As Byte()

        ' Uses the same key and IV globals as AES_Encrypt_byte, so it only reverses ciphertext
        ' made after the same key exchange and IV choice.
        Dim AES As New RijndaelManaged()
        Dim hash As New MD5CryptoServiceProvider()
        Dim decrypted As Byte()

        Try

            AES.Key = g_arySharedKy   'updated upon key exchange
            AES.IV = g_aryGUIaesIV
            AES.Mode = CipherMode.CBC
            Dim AESDecrypter As ICryptoTransform = AES.CreateDecryptor()
            ' TransformFinalBlock strips the PKCS7 padding; with the 144-byte output of
            ' AES_Encrypt_byte it yields the 128-byte plaintext again.
            decrypted = AESDecrypter.TransformFinalBlock(input, 0, input.Length)
            Return decrypted

        Catch ex As Exception
            MsgBox(ex.ToString)
            ' Returns the ciphertext as given when decryption fails, such as when the input length
            ' is not a multiple of 16 or the padding is bad.
            Return input
        End Try

    End Function

    ''' <summary>
    ''' Decrypts with a key taken from the passphrase hash instead of the shared key, using the same
    ''' doubled-MD5 layout as the encrypt functions.
    ''' </summary>
    Public Function AES_Decrypt_byteTEST(ByVal input() As Byte, ByVal pass As String) As Byte()

        Dim AES As New RijndaelManaged()
        Dim hash As New MD5CryptoServiceProvider()
        Dim decrypted As Byte()

        Try
            'first part for testing key matching initial
            Dim key(31) As Byte
            Dim bb As Byte()
            bb = hash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(pass))
            ' The hash fills both halves of the 32-byte key.
            System.Array.Copy(bb, 0, key, 0, 16)
            System.Array.Copy(bb, 0, key, 16, 16)

            'contiune as in normal function
            AES.Key = key
            AES.IV = g_aryGUIaesIV
            AES.Mode = CipherMode.CBC
            Dim AESDecrypter As ICryptoTransform = AES.CreateDecryptor()
            decrypted = AESDecrypter.TransformFinalBlock(input, 0, input.Length)
            Return decrypted

        Catch ex As Exception
            ' Exit Function returns Nothing here, so the caller gets Nothing on any failure.
            Exit Function
        End Try

    End Function
    'Subroutine to decrypt a text
    ''' <summary> Uses key from passphrase hash // returns to string </summary>
    ''' <param name="input"></param>
    ''' <param name="pass"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AES_Decrypt_str(ByVal input As String, ByVal pass As String) As String

        ' Decrypts Base64 text with the passphrase-derived key and the current IV and returns it
        ' as ASCII text.
        Dim AES As New RijndaelManaged()
        Dim hash As New MD5CryptoServiceProvider()
        Dim result As String = ""

        Try

            Dim key(31) As Byte
            Dim bb As Byte()
            ' Builds the same 32-byte doubled-hash key as the encrypt functions.
            bb = hash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(pass))
            System.Array.Copy(bb, 0, key, 0, 16)
            System.Array.Copy(bb, 0, key, 16, 16)

            AES.Key = key
            AES.IV = g_aryGUIaesIV
            AES.Mode = CipherMode.CBC
            Dim AESDecrypter As ICryptoTransform = AES.CreateDecryptor()
            ' Invalid Base64 throws here and falls through to the empty result.
            Dim Buffer As Byte() = Convert.FromBase64String(input)

            ' ASCII decoding turns any byte above 127 into '?'.
            result = System.Text.Encoding.ASCII.GetString(AESDecrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' Returns "" whenever any step above throws.
        Return result

    End Function


    ''' <summary>
    ''' Hashes the ASCII bytes of the password with MD5 and shows the hash as hyphen-separated hex.
    ''' </summary>
    Public Function AES_HASHpw_str(ByVal pass As String) As Byte()

        ' convert string pw to hash pw for transport
        Dim key() As Byte = New Byte(31) {}
        Try
            Dim hash As New MD5CryptoServiceProvider()

            ' Replaces the preallocated 32-byte array with the 16-byte hash, so a successful
            ' result is 16 bytes long.
            key = hash.ComputeHash(System.Text.Encoding.ASCII.GetBytes(pass))

            MsgBox(BitConverter.ToString(key))

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' If hashing throws, the preallocated 32-byte array is returned instead.
        Return key
    End Function
    ''' <summary>
    ''' Fills a 24-byte buffer from the cryptographic generator and shows it as hex.
    ''' </summary>
    Public Function AES_rndSalt() As Byte()

        Dim rndSalt(23) As Byte
        Dim rng As New RNGCryptoServiceProvider

        Try

            ' If GetBytes throws, the zero-filled buffer is still returned.
            rng.GetBytes(rndSalt)
            MsgBox(BitConverter.ToString(rndSalt))

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Return rndSalt
    End Function

    ''' <summary> Description: DH key generation worker; primarily for debugging</summary>
    Public Function AES_DHmath_L(ByVal iBase As UInt32, ByVal iExp As UInt32, ByVal iModu As UInt32) As ULong
        ' Math.Pow works in Double, so the result is exact only while base^exp stays below 2^53;
        ' e.g. base 3, exponent 5, modulus 11 gives 243 Mod 11 = 1.
        Return (CLng(Math.Pow(iBase, iExp)) Mod iModu) 'veriied
    End Function


#Region "DH primes"
    ''' <summary> Description: dense key choice list for DH numbers </summary>
    ''' <returns></returns>
    Public Function DH_Primes_sel() As Integer
        ' 11 13 17 19 23 29 31 37 pmodu
        '3 2 pbase
        Dim lP_modu(7) As UInt32 : lP_modu = {11, 13, 17, 19, 23, 29, 31, 37}
        ' Two base choices; index 0 is used when the random draw is a single digit.
        Dim lP_base(1) As UInt32 : lP_base = {3, 2}
        Dim bBase As Byte
        Dim bModu As Byte

        ' Returns 0 on success and -1 on failure; it writes g_ucPbase and g_ucPmodu, which
        ' DH_Keys_sel and DH_Shared_Sec read.
        DH_Primes_sel = 0
        Try
            ' DH_Random(1, 20) returns 1 to 19.
            bBase = DH_Random(1, 20)
            ' Values 1-9 have one digit and pick base 3, and 10-19 pick base 2, so the odds are 9
            ' in 19 and 10 in 19.
            If (Len(CStr(bBase)) < 2) Then
                g_ucPbase = lP_base(0)
            Else
                g_ucPbase = lP_base(1)
            End If
            'get random from dense list
            bModu = DH_Random(0, 8)
            If (bModu = 8) Then bModu = 7
            'set random modu
            g_ucPmodu = lP_modu(bModu)

        Catch ex As Exception
            MsgBox(ex.ToString)
            DH_Primes_sel = -1
        End Try
    End Function
#End Region

#Region "Client key setup"
    ''' <summary> Description: Generates private and public keys for DH exchange </summary>
    ''' <returns></returns>
    Public Function DH_Keys_sel() As Integer
        'pub key = (base ^ Priv)mod(modu); typ Modu=big, (base,priv)=small 
        'test case:
        'Base = 11= g_ucPbase
        'Modu = 199 = g_ucPmodu
        'Priv = 77 = 1001101 = g_ucPrivKy 
        '(11 ^ 77) mod 199 = {[[(11*11)^2]^2]^2*11} mod 199 = 97 = g_aryGUIpubKy()

        Dim bShowFlg As Boolean = False 'hard code to false to stifle the output
        Dim sPrivKy As String = "Private key: "
        Dim sPubKy As String = "Public key: "
        Dim i As Int16

        ' Returns 0 on success and -1 on failure; DH_Primes_sel must already have set g_ucPbase
        ' and g_ucPmodu.
        DH_Keys_sel = 0
        If (bShowFlg = True) Then
            MsgBox("Base: " + g_ucPbase.ToString + " Modu: " + g_ucPmodu.ToString)
        End If

        Try
            'select random private key
            For i = 0 To 15
                ' DH_Random(1, 9) returns 1 to 8, so each private exponent is small enough for
                ' AES_DHmath_L to stay exact.
                g_ucPrivKy = DH_Random(1, 9) 'coerce numbers to key range
                If (g_ucPrivKy = 9) Then g_ucPrivKy = 8
                g_aryPrivKy(i) = g_ucPrivKy
                ' Each of the 16 slots gets its own private key and public value; e.g. base 2,
                ' private 8, modulus 13 gives 256 Mod 13 = 9.
                g_aryGUIpubKy(i) = AES_DHmath_L(g_ucPbase, g_aryPrivKy(i), g_ucPmodu)


                sPrivKy = sPrivKy + g_aryPrivKy(i).ToString + ", "
                sPubKy = sPubKy + g_aryGUIpubKy(i).ToString + ", "
            Next

            If (bShowFlg = True) Then
                MsgBox(sPrivKy + vbNewLine + sPubKy)
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
            DH_Keys_sel = -1
        End Try

    End Function
    ''' <summary>
    ''' Description: DH initial key selection 
    ''' The generator is created once and shared between private and public key generation.
    ''' </summary>
    ''' <param name="bottom"></param>
    ''' <param name="top"></param>
    ''' <returns></returns>
    Private Function DH_Random(ByVal bottom As Integer, ByVal top As Integer) As Integer
        ' Stays -1 only if the generator throws, because every other path assigns a value.
        DH_Random = -1 'out of range to signify an error in the algo
        Try
            ' Static keeps one generator for this form instance across calls.
            Static rngObj As New RNGCryptoServiceProvider()
            Dim rndBytes(3) As Byte
            rngObj.GetBytes(rndBytes)
            If (top > bottom) Then
                ' The result falls in bottom to top-1: (1, 9) takes the value Mod 8, giving 0-7
                ' and then 1-8.
                DH_Random = bottom + CInt(BitConverter.ToUInt32(rndBytes, 0) Mod CUInt(top - bottom))
            Else
                DH_Random = bottom
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Function

#End Region

#Region "DH & AES master key algo"

    ''' <summary>
    ''' Needs g_aryDRVpubKy filled with the peer's 16 public values, plus DH_Keys_sel's private keys
    ''' and the same modulus.
    ''' </summary>
    Public Function DH_Shared_Sec() As Integer
        'PVT_BASE = (PUB_BASE ^ PVT_RAND) MOD MODU 'veriied

        Dim i As Int16

        DH_Shared_Sec = 0
        Try
            For i = 0 To 15
                ' Each shared byte is (peer public ^ own private) Mod modulus, so it is below the
                ' modulus (at most 36); e.g. peer 9, private 5, modulus 13 gives 59049 Mod 13 = 3.
                g_arySharedKy(i) = AES_DHmath_L(g_aryDRVpubKy(i), g_aryPrivKy(i), g_ucPmodu)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
            DH_Shared_Sec = -1
        End Try
    End Function
#End Region

#End Region

#Region "Button Controls"
    ''' <summary> Generates a new IV </summary>
    ''' <param name="pkg">_ST_AES_PKG variable passed with a byref to be modified within function</param>
    ''' <remarks>
    ''' Description: Generates IVEC from random 16 bit values, high byte first
    ''' </remarks>
    Sub crypto_ivec_gen(ByRef pkg As _ST_AES_PKG)
        Static rndObj As New Random() 'created once
        Dim i As UInt16 = 0
        Dim j As UInt32 = 0

        ' ReDim gives 16 fresh bytes, one AES block, and drops any earlier IV in the package.
        ReDim pkg.aes_ini_vec(15)

        For i = 0 To 15 Step 2
            ' Next(1, 65535) returns 1 to 65534, so no pair of bytes is ever both zero.
            j = CUInt(rndObj.Next(1, 65535)) ' min must be gtr that encapsulation packet
            ' e.g. j = &H1234 stores &H12 at i and &H34 at i+1; the eight passes cover all 16
            ' bytes.
            pkg.aes_ini_vec(i) = (j And &HFF00) >> 8
            pkg.aes_ini_vec(i + 1) = j And &HFF
        Next
    End Sub
    ''' <summary>
    ''' Sends the login password: a new IV is chosen, the password plus the salt is encrypted, and
    ''' frmMain sends message code &amp;H0.
    ''' </summary>
    Private Sub cmdSendAES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendAES.Click
        Dim aes_decryptarySrc() As Byte
        Dim aes_decrypt_password As String

        Try

            aes_decryptarySrc = New Byte(15) {1, 2, 3, 4, 5, 6, 7, 8, _
                9, 10, 11, 12, 13, 14, 15, 0}

            'create password password from concatonation
            aes_decrypt_password = g_aes_salt_def
            Using AES As New RijndaelManaged()
                AES.Key = g_arySharedKy
                ' This RijndaelManaged object only supplies a random 16-byte IV; AES_Encrypt_byte
                ' builds its own cipher object.
                AES.GenerateIV()
                ' Must be stored before AES_Encrypt_byte runs, because that function reads the IV
                ' from this global.
                g_aryGUIaesIV = AES.IV
                AES.Mode = CipherMode.CBC

                ' The ciphertext also lands in g_ucResult, where it stays after this handler ends.
                aes_decryptarySrc = AES_Encrypt_byte(aes_decryptarySrc, txtAuthPW.Text + aes_decrypt_password)

                frmMain.AES_send_msg(&H0)
            End Using

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Closes the form even after an exception, which runs frmCrypto_FormClosed.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets a new password: both boxes must match and the length must be 2 to 16 characters, then
    ''' the encrypted password goes out with code &amp;H1 and the link is cycled.
    ''' </summary>
    Private Sub cmdSETpw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSETpw.Click
        Dim aes_decryptarySrc() As Byte
        Dim aes_decrypt_password As String

        Try

            aes_decryptarySrc = New Byte(15) {1, 2, 3, 4, 5, 6, 7, 8, _
                9, 10, 11, 12, 13, 14, 15, 0}
            'create password password from concatonation
            aes_decrypt_password = g_aes_salt_def

            ' Re-enabling the boxes undoes txtConfPW_KeyPress, which disables them before calling
            ' this handler.
            If (txtAuthPW.Text <> txtConfPW.Text) Then
                MsgBox("Passwords must match." + vbNewLine + "   Try again", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Password mismatch")
                Me.txtAuthPW.Enabled = True
                Me.txtConfPW.Enabled = True
                Me.pwLabel2.Enabled = True
                Exit Sub
            ElseIf (txtAuthPW.Text.Length < 2) Or (txtAuthPW.Text.Length > 16) Then
                ' A 1-character password fails here and a 17-character one fails below; 16 is
                ' accepted.
                If (txtAuthPW.Text.Length < 2) Then
                    'password too short
                    MsgBox("Passwords must be at least two characters." + vbNewLine + "   Try again", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Password length error")
                End If
                If (txtAuthPW.Text.Length > 16) Then
                    'password too long
                    MsgBox("Passwords must be less than sixteen characters." + vbNewLine + "   Try again", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Password length error")
                End If

                ' The same re-enable as the mismatch case, so the user can retype after a length
                ' error.
                Me.txtAuthPW.Enabled = True
                Me.txtConfPW.Enabled = True
                Me.pwLabel2.Enabled = True
                Exit Sub
            Else
                ' Same IV-then-encrypt order as cmdSendAES_Click, so the new IV is in place before
                ' AES_Encrypt_byte reads it.
                Using AES As New RijndaelManaged()
                    AES.Key = g_arySharedKy
                    AES.GenerateIV()
                    g_aryGUIaesIV = AES.IV
                    AES.Mode = CipherMode.CBC

                    aes_decryptarySrc = AES_Encrypt_byte(aes_decryptarySrc, txtAuthPW.Text + aes_decrypt_password)
                    frmMain.AES_send_msg(&H1)

                    'comms reset without millisecond gap will crash the phy core/firmware
                    frmMain.msDelay(1500)

                    'test io for connect; should be disconnected
                    frmMain.ReadAppVer()
                    ' The connect button text is read again after this short wait.
                    frmMain.msDelay(200)

                    ' A button still reading "Disconnect" means the link survived the password
                    ' change, so the firmware is reset.
                    If (frmMain.cmdConnect.Text = "Disconnect") Then
                        frmMain.ResetFirmware()
                    End If
                    'firmware reset delay
                    frmMain.msDelay(1500)

                    If (frmMain.cmdConnect.Text = "Disconnect") Then
                        ' If the link still shows as up after the reset delay, frmMain's connect
                        ' handler is run to change the connection state.
                        frmMain.cmdConnect_Click(sender, e)
                    End If
                End Using

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Me.Close()

    End Sub
    ''' <summary>
    ''' Shows the MD5 of the typed password through AES_HASHpw_str.
    ''' </summary>
    Private Sub cmdHash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHash.Click
        Dim pw_hash() As Byte

        pw_hash = AES_HASHpw_str(txtAuthPW.Text)

    End Sub
    ''' <summary>
    ''' Shows a table of 3^priv Mod prime for exponents 1-16 against each of the eight moduli used
    ''' by DH_Primes_sel.
    ''' </summary>
    Private Sub cmdTestDH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestDH.Click
        Dim base As UInt32 = 3
        Dim privArry() As UInt32 : privArry = {1, 2, 3, 4, 5, 6, 7, 8, _
            9, 10, 11, 12, 13, 14, 15, 16} 'bounds rand()
        Dim modArry() As UInt32 : modArry = {11, 13, 17, 19, 23, 29, 31, 37}
        Dim index1, index2 As Integer
        Dim u64PubKeyRes As ULong
        Dim sPubKeyRes As String

        sPubKeyRes = ""
        For index2 = 0 To 7
            For index1 = 0 To 15
                ' The largest power is 3^16 = 43046721, well within the exact range of
                ' AES_DHmath_L.
                u64PubKeyRes = AES_DHmath_L(base, privArry(index1), modArry(index2))
                sPubKeyRes = sPubKeyRes + u64PubKeyRes.ToString + ", "
            Next
            sPubKeyRes = sPubKeyRes + vbNewLine
        Next

        MsgBox(sPubKeyRes)

    End Sub
    ''' <summary>
    ''' Shows 24 fresh random bytes.
    ''' </summary>
    Private Sub cmdSaltTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaltTest.Click
        AES_rndSalt()

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Draws a base and modulus, then builds 16 key pairs and shows them.
    ''' </summary>
    Private Sub cmdRndTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRndTest.Click
        Static rndObj As New Random() 'created once
        Dim i As Int16
        Dim sPrivKy As String = "Private key: "
        Dim sPubKy As String = "Public key: "

        'define the bounds that the DH_Keys_sel will pick from
        DH_Primes_sel()
        MsgBox("Base: " + g_ucPbase.ToString + " Modu: " + g_ucPmodu.ToString)

        'select random private key
        For i = 0 To 15
            ' Each call refills all 16 slots; slot i is then overwritten with g_ucPrivKy, the last
            ' private key that call drew.
            DH_Keys_sel()
            g_aryPrivKy(i) = g_ucPrivKy
            g_aryGUIpubKy(i) = AES_DHmath_L(g_ucPbase, g_aryPrivKy(i), g_ucPmodu)
            sPrivKy = sPrivKy + g_aryPrivKy(i).ToString + ", "
            sPubKy = sPubKy + g_aryGUIpubKy(i).ToString + ", "
        Next

        MsgBox(sPrivKy + vbNewLine + sPubKy)

    End Sub
    ''' <summary>
    ''' Test button for IV generation.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdTest_ivec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest_ivec.Click
        ' Writes the new IV into g_aes_pack; g_aryGUIaesIV is not touched.
        crypto_ivec_gen(g_aes_pack)
    End Sub
    ''' <summary>
    ''' Enabling txtConfPW changes what Enter does in txtAuthPW_KeyPress: it moves to the confirm
    ''' box instead of sending.
    ''' </summary>
    Private Sub cmdPWchangeUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPWchangeUser.Click
        cmdSETpw.Visible = True
        txtConfPW.Enabled = True
        pwLabel2.Enabled = True
    End Sub

    Private Sub cmdFactory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFactory.Click

    End Sub

    ''' <summary>
    ''' Only toggles masking of the password box; a checked item means the characters are shown.
    ''' </summary>
    Private Sub mnuDisableCrypto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDisableCrypto.Click
        If (mnuDisableCrypto.Checked = False) Then
            txtAuthPW.UseSystemPasswordChar = False
            mnuDisableCrypto.Checked = True
        Else
            txtAuthPW.UseSystemPasswordChar = True
            mnuDisableCrypto.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Asks for confirmation, then sends the reset message with code &amp;H1 and runs frmMain's
    ''' connect handler after a one-second wait.
    ''' </summary>
    Private Sub mnuFactoryReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFactoryReset.Click

        ' Cleared first, so only a 1 written while the dialog is open lets the reset go ahead.
        g_CryptoMessageAgree = 0 'set yes answer dialog here

        ' frmMsg is shared, so it is enlarged and switched to the text box for this long warning.
        frmMsg.Size = New System.Drawing.Size(600, 600)
        frmMsg.lblMsg.Visible = False
        frmMsg.txtMsg.Visible = True
        frmMsg.txtMsg.Text = "Warning: Default IP address and MASK will be set upon reset, (192.168.33.1, 255.255.255.0). " + vbNewLine + _
            "User password will also need to be established before drive operation can commence. "

        frmMsg.Text = "Message"
        frmMsg.ShowDialog()
        ' After the modal dialog returns, the shared frmMsg goes back to its normal size and label
        ' layout for other callers.
        frmMsg.Size = New System.Drawing.Size(394, 177)
        frmMsg.lblMsg.Visible = True
        frmMsg.txtMsg.Visible = False
        frmMsg.txtMsg.Text = ""

        ' Any value other than 1 leaves the form open and sends nothing.
        If (g_CryptoMessageAgree = 1) Then
            frmMain.AES_send_RSTmsg(&H1)

            frmMain.msDelay(1000)
            frmMain.cmdConnect_Click(sender, e)
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Enter (character 13) sends the login when the confirm box is disabled, and moves to the
    ''' confirm box when it is enabled.
    ''' </summary>
    Private Sub txtAuthPW_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAuthPW.KeyPress
        'key over from current frame acts as enter
        Dim AscBuff(0) As Byte

        Try
            ' txtConfPW.Enabled is set by cmdPWchangeUser_Click and cleared by txtConfPW_KeyPress,
            ' so it tracks whether a password change is in progress.
            If (Me.txtConfPW.Enabled = False) Then
                If (AscW(e.KeyChar) = 13) Then
                    cmdSendAES_Click(sender, e)
                End If
            Else
                If (AscW(e.KeyChar) = 13) Then
                    txtConfPW.Select()
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Enter disables both boxes, then runs the set-password handler, which enables them again if
    ''' validation fails.
    ''' </summary>
    Private Sub txtConfPW_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtConfPW.KeyPress
        'disable text box after enter key
        Try

            If (AscW(e.KeyChar) = 13) Then
                ' Disabling the boxes first keeps further typing out while the set sequence and
                ' its delays run.
                txtConfPW.Enabled = False
                txtAuthPW.Enabled = False
                pwLabel2.Enabled = False
                cmdSETpw_Click(sender, e)
            End If


        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

    End Sub

#End Region

End Class
