Imports System
Imports System.Text
Imports System.IO
Imports System.Security
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic
Imports quavinor.modCommonAll
Imports quavinor.modCommonDaemons

''' <summary>
''' Holds shared separator strings and three independent string-encryption pairs:
''' newEncrypt/newDecrypt, psEncrypt/psDecrypt and EncryptString128Bit/DecryptString128Bit. Each
''' pair reverses only its own output when given the same key.
''' </summary>
Module modEncryption
    Friend Const COPYFILE_TIMEOUT As Integer = 50
    ''' <summary>
    ''' 262144000 is 250 × 1024 × 1024 bytes, and RCBUFFER below is 16 MiB. None of these four
    ''' constants is used within this module.
    ''' </summary>
    Friend Const BUFFERSIZEM As Integer = 262144000
    Friend Const RCBUFFER As Integer = 1024 * 1024 * 16
    Friend Const TIMEOUTM As Integer = 30

    ''' <summary>
    ''' Fixed IV for psEncrypt and psDecrypt. Its 8 bytes match the 64-bit TripleDES block, and
    ''' because it never changes, the same key and text always give the same ciphertext.
    ''' </summary>
    Private ReadOnly lbtVector() As Byte = {&HF0, &H3, &H2D, &H1D, &H0, &H4C, &HAD, &H3B}
    ''' <summary>
    ''' Selects which set SET_MASTER_SEPARATORS installs. The field initializers below equal the
    ''' non-old set, so those values apply until that sub runs.
    ''' </summary>
    Public USE_OLD_SEPS As Boolean = False
    Public MASTER_SEP_1 As String = "|-1-|"
    Public MASTER_SEP_2 As String = "|-2-|"
    Public MASTER_SEP_3 As String = "|-3-|"
    Public MASTER_SEP_4 As String = "|-4-|"
    Public MASTER_SEP_5 As String = "|-5-|"
    Public MASTER_SEP_6 As String = "|-6-|"
    Public MASTER_SEP_7 As String = "|-7-|"
    Public MASTER_SEP_8 As String = "|-8-|"
    Public MASTER_SEP_9 As String = "|-9-|"
    Public MASTER_SEP_A As String = "|-A-|"
    Public MASTER_SEP_B As String = "|-B-|"
    Public MASTER_SEP_C As String = "|-C-|"
    Public MASTER_SEP_D As String = "|-D-|"
    Public MASTER_SEP_E As String = "|-E-|"
    Public MASTER_SEP_F As String = "|-F-|"
    Public MASTER_SEP_G As String = "|-D-|"
    Public MASTER_SEP_H As String = "|-H-|"
    Public MASTER_SEP_I As String = "|-I-|"
    Public MASTER_SEP_J As String = "|-J-|"
    Public MASTER_SEP_K As String = "|-K-|"
    Public MASTER_SEP_L As String = "|-L-|"
    Public MASTER_SEP_M As String = "|-M-|"

    ''' <summary>
    ''' The separators are plain fields that are not recomputed on read, so this must run again
    ''' after every change to USE_OLD_SEPS.
    ''' </summary>
    Friend Sub SET_MASTER_SEPARATORS()
        If USE_OLD_SEPS Then
            MASTER_SEP_1 = ")L("
            MASTER_SEP_2 = "]~["
            MASTER_SEP_3 = ")~("
            MASTER_SEP_4 = "]-["
            MASTER_SEP_5 = "]|["
            MASTER_SEP_6 = "}|{"
            MASTER_SEP_7 = "]:["
            MASTER_SEP_8 = "}#{"
            MASTER_SEP_9 = "}-{"
            MASTER_SEP_A = "]@["
            MASTER_SEP_B = "]0["
            MASTER_SEP_C = "]1["
            MASTER_SEP_D = "]C["
            MASTER_SEP_E = "]E["
            MASTER_SEP_F = "]S["
            MASTER_SEP_G = "]c["
            MASTER_SEP_H = "]nc["
            MASTER_SEP_I = "]ncc["
            MASTER_SEP_J = "]_["
            MASTER_SEP_K = "]cc["
            MASTER_SEP_L = "]:::["
            MASTER_SEP_M = "}@{"
        Else
            MASTER_SEP_1 = "|-1-|"
            MASTER_SEP_2 = "|-2-|"
            MASTER_SEP_3 = "|-3-|"
            MASTER_SEP_4 = "|-4-|"
            MASTER_SEP_5 = "|-5-|"
            MASTER_SEP_6 = "|-6-|"
            MASTER_SEP_7 = "|-7-|"
            MASTER_SEP_8 = "|-8-|"
            MASTER_SEP_9 = "|-9-|"
            MASTER_SEP_A = "|-A-|"
            MASTER_SEP_B = "|-B-|"
            MASTER_SEP_C = "|-C-|"
            MASTER_SEP_D = "|-D-|"
            MASTER_SEP_E = "|-E-|"
            MASTER_SEP_F = "|-F-|"
            MASTER_SEP_G = "|-D-|"
            MASTER_SEP_H = "|-H-|"
            MASTER_SEP_I = "|-I-|"
            MASTER_SEP_J = "|-J-|"
            MASTER_SEP_K = "|-K-|"
            MASTER_SEP_L = "|-L-|"
            MASTER_SEP_M = "|-M-|"
        End If
    End Sub

    Friend Function newEncrypt(ByVal vstrTextToBeEncrypted As String, ByVal vstrEncryptionKey As String) As String
        ' A new my3Des is built on every call, so the key hash is recomputed each time. The result
        ' is Base64 text.
        Dim DES As New my3Des(vstrEncryptionKey)
        Return DES.EncryptData(vstrTextToBeEncrypted)
    End Function

    Friend Function newDecrypt(ByVal vstrTextToBeEncrypted As String, ByVal vstrEncryptionKey As String) As String
        Dim DES As New my3Des(vstrEncryptionKey)
        Try
            ' A wrong key or corrupt ciphertext raises CryptographicException, which becomes an
            ' empty string. Invalid Base64 raises FormatException instead, which is not caught
            ' here and reaches the caller.
            Return DES.DecryptData(vstrTextToBeEncrypted)
        Catch ex As CryptographicException
            Return ""
        End Try
    End Function

    Private NotInheritable Class my3Des
        Private TripleDes As TripleDESCryptoServiceProvider

        ''' <summary>
        ''' SHA-1 yields 20 bytes, and ReDim Preserve fits them to the requested length. For 24 it
        ''' appends four zero bytes; for 8 it keeps only the first eight. The key text is turned
        ''' into bytes with Encoding.Default, so the derived key depends on the machine's code page
        ''' for non-ASCII characters.
        ''' </summary>
        Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()

            Dim sha1 As New SHA1CryptoServiceProvider

            ' Hash the key 
            Dim keyBytes() As Byte = System.Text.Encoding.Default.GetBytes(key)
            Dim hash() As Byte = sha1.ComputeHash(keyBytes)
            ReDim Preserve hash(length - 1)
            Return hash
        End Function

        Sub New(ByVal key As String)
            ' Initialize the crypto provider.
            TripleDes = New TripleDESCryptoServiceProvider
            ' KeySize is in bits. The provider default of 192 becomes 24 key bytes.
            TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
            ' The IV is hashed from a constant input, so it is identical for every key and
            ' instance, and encryption is deterministic.
            TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)

        End Sub

        Function EncryptData(ByVal plaintext As String) As String

            ' Convert the plaintext string to a byte array.
            Dim toEncrypt() As Byte = System.Text.Encoding.Default.GetBytes(plaintext)

            ' Create the stream.
            Dim ms As New System.IO.MemoryStream
            ' Create the encoder to write to the stream.
            Dim encStream As New CryptoStream(ms, _
                TripleDes.CreateEncryptor(), _
                System.Security.Cryptography.CryptoStreamMode.Write)

            ' Use the crypto stream to write the byte array to the stream.
            encStream.Write(toEncrypt, 0, toEncrypt.Length)
            ' FlushFinalBlock writes the padded last block. Without it, ms would be missing the
            ' final bytes.
            encStream.FlushFinalBlock()

            ' Convert the encrypted stream to a printable string.
            Return Convert.ToBase64String(ms.ToArray)
        End Function

        Function DecryptData(ByVal encryptedtext As String) As String
            ' Convert the encrypted text string to a byte array.
            Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)

            ' Create the stream.
            Dim ms As New System.IO.MemoryStream
            ' Create the decoder to write to the stream.
            Dim decStream As New CryptoStream(ms, _
                TripleDes.CreateDecryptor(), CryptoStreamMode.Write)

            ' Use the crypto stream to write the byte array to the stream.
            decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
            ' Padding is checked while flushing, so a wrong key usually throws
            ' CryptographicException here, which newDecrypt turns into "".
            decStream.FlushFinalBlock()

            ' Convert the plaintext stream to a string.
            Return System.Text.Encoding.Default.GetString(ms.ToArray)
        End Function

    End Class

    ''' <summary>
    ''' Reverses psEncrypt. The key is the 16-byte MD5 of the ASCII key text, a valid TripleDES key
    ''' length, and the IV is lbtVector. Any failure, including bad Base64 or a wrong key, returns
    ''' "".
    ''' </summary>
    Public Function psDecrypt(ByVal sQueryString As String, ByVal lscryptoKey As String) As String
        Dim bbuff() As Byte
        Dim lcEncrypted As String
        Dim des As New TripleDESCryptoServiceProvider
        Dim hashMD5 As New MD5CryptoServiceProvider
        Try
            bbuff = Convert.FromBase64String(sQueryString)
            des.Key = hashMD5.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(lscryptoKey))
            des.IV = lbtVector
            ' ASCII decoding turns every byte above 127 into "?", so only ASCII text round-trips.
            lcEncrypted = System.Text.Encoding.ASCII.GetString(des.CreateDecryptor().TransformFinalBlock(bbuff, 0, bbuff.Length))
            Return lcEncrypted
        Catch
            Return ""
        Finally
            ' Clear releases the provider's and the hash's internal state. It runs on success and
            ' on failure.
            des.Clear()
            hashMD5.Clear()
            des = Nothing
            hashMD5 = Nothing
        End Try
    End Function

    Public Function psEncrypt(ByVal sInputVal As String, ByVal lscryptoKey As String) As String
        Dim sBuff() As Byte
        Dim lcEncrypted As String
        Dim des As New TripleDESCryptoServiceProvider
        Dim hashMD5 As New MD5CryptoServiceProvider
        Try
            ' Non-ASCII characters are encoded as "?" before encryption, so psDecrypt can only
            ' give them back as "?".
            sBuff = System.Text.Encoding.ASCII.GetBytes(sInputVal)
            des.Key = hashMD5.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(lscryptoKey))
            des.IV = lbtVector
            lcEncrypted = Convert.ToBase64String(des.CreateEncryptor.TransformFinalBlock(sBuff, 0, sBuff.Length))

            sInputVal = lcEncrypted
            Return sInputVal
        Catch
            Return ""
        Finally
            des.Clear()
            hashMD5.Clear()
            des = Nothing
            hashMD5 = Nothing
        End Try
    End Function

#Region "RIJKNDAEL 128bit Encryption"

    ''' <summary>
    ''' Rijndael encryption with the default 128-bit block and a key built from exactly 32
    ''' characters. The 16-byte IV is fixed, so the same text and key always produce the same Base64
    ''' output. Errors are rethrown to the caller.
    ''' </summary>
    Friend Function EncryptString128Bit(ByVal vstrTextToBeEncrypted As String, ByVal vstrEncryptionKey As String) As String

        Dim bytEncoded(0) As Byte
        Dim bytIV() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}

        Dim objMemoryStream As New System.IO.MemoryStream
        Dim objCryptoStream As System.Security.Cryptography.CryptoStream
        Dim objRijndaelManaged As System.Security.Cryptography.RijndaelManaged = Nothing

        '****************************************************************************
        'NOTE: If vstrEncryptionKey is less than 32 bytes in length, vstrEncryptionKey
        'is padded with X to make it 32 bytes; longer keys are truncated to 32 bytes.
        'A 32 byte key is equal to 256 bits.
        '****************************************************************************

        Dim bytValue() As Byte = Nothing
        ' With a single-byte default code page, the 32 key characters become 32 bytes, which is
        ' 256 bits.
        Dim bytKey2() As Byte = Nothing
        Dim lngKeyLen As Integer
        Dim lngPadLen As Integer

        Try

            'Strip any null characters from string
            vstrTextToBeEncrypted = StripNullCharacters(vstrTextToBeEncrypted)

            'Value to be encrypted
            bytValue = System.Text.Encoding.Default.GetBytes(CType(vstrTextToBeEncrypted, Char()))

            'Get length of Encryption Key provided
            lngKeyLen = Len(vstrEncryptionKey)
            'Is Encryption Key >= 32 bytes
            If lngKeyLen >= 32 Then
                'Truncate to 32 bytes
                vstrEncryptionKey = Left$(vstrEncryptionKey, 32)
            Else
                'Get Length of the Encryption key again
                lngKeyLen = Len(vstrEncryptionKey)

                'Pad key with X to make it 32 bytes long
                lngPadLen = 32 - lngKeyLen
                ' Example: the key "abc" gets 29 "X" characters appended, while a 40-character key
                ' keeps only its first 32 characters.
                vstrEncryptionKey = vstrEncryptionKey + StrDup(lngPadLen, "X")
            End If

            'Create Encoding key
            bytKey2 = System.Text.Encoding.Default.GetBytes(CType(vstrEncryptionKey, Char()))

            objRijndaelManaged = New System.Security.Cryptography.RijndaelManaged

        Catch
            Throw
        End Try

        Try
            ' Encryption runs by writing through the CryptoStream into objMemoryStream.
            ' FlushFinalBlock then appends the padding needed to complete the last 16-byte block.
            objCryptoStream = New System.Security.Cryptography.CryptoStream(objMemoryStream, objRijndaelManaged.CreateEncryptor(bytKey2, bytIV), System.Security.Cryptography.CryptoStreamMode.Write)

            objCryptoStream.Write(bytValue, 0, bytValue.Length)
            objCryptoStream.FlushFinalBlock()

            bytEncoded = objMemoryStream.ToArray()

            objMemoryStream.Close()
            objCryptoStream.Close()
        Catch
            Throw
        End Try

        Return Convert.ToBase64String(bytEncoded)

    End Function

    ''' <summary>
    ''' Mirrors EncryptString128Bit with the same key padding and the same fixed IV. The plaintext
    ''' is recovered into an oversized buffer whose unused zero bytes are removed at the end.
    ''' </summary>
    Friend Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String

        Dim bytDataToBeDecrypted() As Byte
        Dim bytIV() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
        Dim objRijndaelManaged As New RijndaelManaged
        Dim objMemoryStream As MemoryStream = Nothing
        Dim bytDecryptionKey() As Byte = Nothing

        Dim bytTemp() As Byte = Nothing
        Dim lngKeyLen As Integer
        Dim lngPadLen As Integer


        Try


            'Convert base64 encoded string to Byte
            bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)

            'Get length of Encryption Key provided
            lngKeyLen = Len(vstrDecryptionKey)
            'Is Encryption Key >= 32 bytes
            If lngKeyLen >= 32 Then
                'Truncate to 32 bytes
                vstrDecryptionKey = Left$(vstrDecryptionKey, 32)
            Else
                'Get Length of the Encryption key again
                lngKeyLen = Len(vstrDecryptionKey)

                'Pad key with X to make it 32 bytes long
                lngPadLen = 32 - lngKeyLen
                ' The same padding rule as encryption, so a key shorter than 32 characters
                ' decrypts only if the same short key is given again.
                vstrDecryptionKey = vstrDecryptionKey + StrDup(lngPadLen, "X")
            End If

            'Create Encoding key
            bytDecryptionKey = System.Text.Encoding.Default.GetBytes(CType(vstrDecryptionKey, Char()))

            ' The buffer is one byte longer than the ciphertext, and unpadded plaintext is always
            ' shorter than the ciphertext. Example: 32 cipher bytes give a 33-byte buffer, and a
            ' 20-byte plaintext leaves 13 zero bytes.
            ReDim bytTemp(bytDataToBeDecrypted.Length)

            'Read encypted value into MemoryStream object
            objMemoryStream = New MemoryStream(bytDataToBeDecrypted)

        Catch


        End Try

        Try
            'Create CryptoStream object to decrypt
            Dim objCryptoStream As New CryptoStream(objMemoryStream, objRijndaelManaged.CreateDecryptor(bytDecryptionKey, bytIV), CryptoStreamMode.Read)

            'Read in the decrypted bytes from the decrypting stream
            'and place them in a byte array
            Dim intRead As Integer
            Dim intTotal As Integer = 0
            ' Read can return fewer bytes than requested. The loop keeps advancing the offset
            ' intTotal until Read returns 0.
            Do
                intRead = objCryptoStream.Read(bytTemp, intTotal, bytTemp.Length - intTotal)
                intTotal += intRead
            Loop While intRead > 0

            objMemoryStream.Close()
            objCryptoStream.Close()
        Catch
        End Try

        ' The whole buffer is decoded, zero tail included, and those trailing null characters are
        ' then stripped. Null characters inside the plaintext are removed too.
        Return StripNullCharacters(System.Text.Encoding.Default.GetString(bytTemp))

    End Function

    ''' <summary>
    ''' Cuts out every vbNullChar one at a time. InStr is 1-based, so after a removal the search
    ''' resumes at the same position, which now holds the following character.
    ''' </summary>
    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String

        Dim intPosition As Integer
        Dim strTempString As String

        Try
            intPosition = 1
            strTempString = vstrStringWithNulls

            Do While intPosition > 0
                intPosition = InStr(intPosition, strTempString, vbNullChar)

                If intPosition > 0 Then
                    ' Example: "a" & vbNullChar & "b" finds position 2 and joins Left "a" with
                    ' Right "b", giving "ab".
                    strTempString = Left$(strTempString, intPosition - 1) & Right$(strTempString, Len(strTempString) - intPosition)
                End If

                ' Ends the loop once the search position lies past the shortened string, for
                ' example after removing a trailing null.
                If intPosition > strTempString.Length Then Exit Do
            Loop

            StripNullCharacters = strTempString

        Catch
            ' If any step fails, the input string is returned unchanged.
            Return vstrStringWithNulls
        End Try

    End Function

#End Region

End Module
