' Signs a file with an OpenPGP secret key and encrypts it to a recipient's public key in one pass,
' using BouncyCastle. RunPgpSignAndEncrypt reads its settings from a Data array, stores the
' compression, file type and integrity-check choices in module-level fields, loads the keys
' through PgpEncryptionKeys and passes them to PgpEncrypt. PgpEncrypt nests its streams as
' encryption around compression around literal data. It writes a one-pass signature header before
' the file bytes and the signature after them. The module fields must be set before EncryptAndSign
' runs, because the stream-building methods read them rather than taking parameters.
Imports System.IO
Imports Org.BouncyCastle.Bcpg
Imports Org.BouncyCastle.Bcpg.OpenPgp
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.Utilities.IO

Module modPgpSignAndEncrypt
    'some Command Parameters (in order to use below)
    Dim gCompression As String = "Zip" 'Options: None, Zip, Zlib, BZip2
    Dim gFileType As String = "Binary" 'Options: Binary, Text, Utf8
    ''' <summary>
    ''' Passed as the integrity-packet flag to PgpEncryptedDataGenerator; True adds a modification
    ''' detection code to the encrypted data.
    ''' </summary>
    Dim iCheck As Boolean = False

    ' ''######################################################################################
    Public Class PgpEncrypt
        ''' <summary>
        ''' These are the symmetric cipher and the signature hash; RunPgpSignAndEncrypt replaces
        ''' both defaults before EncryptAndSign is called.
        ''' </summary>
        Public myEncryption As SymmetricKeyAlgorithmTag = SymmetricKeyAlgorithmTag.Aes256
        Public myHashing As HashAlgorithmTag = HashAlgorithmTag.Sha256
        Private m_encryptionKeys As PgpEncryptionKeys
        ''' <summary>
        ''' This is 65,536, used as the upper bound of VB byte arrays, so each buffer built from it
        ''' holds 65,537 bytes.
        ''' </summary>
        Private Const BufferSize = &H10000

        Sub New(
                ByVal encryptionKeys As PgpEncryptionKeys)
            ' Rejects a missing key set up front, since the other methods dereference
            ' m_encryptionKeys without checking it.
            If encryptionKeys Is Nothing Then _
            Throw New ArgumentException("encryptionKeys is null.")

            m_encryptionKeys = encryptionKeys
        End Sub

        ''' <summary>
        ''' Streams nest from the outside in: encrypted, then compressed, then literal data. The
        ''' Using blocks dispose them in reverse, so each inner layer finishes its packet before the
        ''' layer that wraps it is closed.
        ''' </summary>
        Public Sub EncryptAndSign(
                ByVal outputStream As Stream,
                ByVal unencryptedFileInfo As FileInfo)
            Try 'to
                Using encryptedOut = Me.ChainEncryptedOut(outputStream)
                    Using compressedOut = ChainCompressedOut(encryptedOut)
                        ' Must come before ChainLiteralOut, because it writes the one-pass
                        ' signature packet, which has to precede the literal data in the
                        ' compressed stream.
                        Dim signatureGenerator = Me.InitSignatureGenerator(compressedOut)

                        Using literalOut As Stream = ChainLiteralOut(compressedOut, unencryptedFileInfo),
                                inputFile = unencryptedFileInfo.OpenRead()

                            WriteOutputAndSign(
                                compressedOut,
                                literalOut,
                                inputFile,
                                signatureGenerator)
                        End Using
                    End Using
                End Using
            Catch e As Exception
                ' Logs and rethrows, so the failure still reaches RunPgpSignAndEncrypt.
                LogMessage(">>> ERROR in EncryptAndSign: " & e.Message, LogMessageEnum.eError, True)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Copies the input through literalOut in chunks while feeding the same bytes to the
        ''' signature hash, then writes the finished signature packet to compressedOut after the
        ''' literal data. For example, a 150,000-byte file is typically read as 65,537, 65,537 and
        ''' 18,926 bytes, and the loop stops when Read returns 0. An empty file writes no literal
        ''' bytes and signs zero bytes.
        ''' </summary>
        Private Shared Sub WriteOutputAndSign(
                ByVal compressedOut As Stream,
                ByVal literalOut As Stream,
                ByVal inputFile As FileStream,
                ByVal signatureGenerator As PgpSignatureGenerator)
            Try 'to
                Dim length As Integer = 0
                Dim buf = New Byte(BufferSize) {}

                length = inputFile.Read(buf, 0, buf.Length)

                While (length > 0)
                    literalOut.Write(buf, 0, length)
                    signatureGenerator.Update(buf, 0, length)

                    length = inputFile.Read(buf, 0, buf.Length)
                End While

                ' Generate finalises the hash over every byte passed to Update, so it must run
                ' only after the loop for the signature to cover the whole file.
                signatureGenerator.Generate.Encode(compressedOut)
            Catch ex As Exception
                LogMessage(">>> ERROR in WriteOutputAndSign: " & ex.Message, LogMessageEnum.eError, True)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Opens the outer encryption layer using the cipher in myEncryption and a fresh
        ''' SecureRandom for the session key.
        ''' </summary>
        Private Function ChainEncryptedOut(ByVal outputStream As Stream) As Stream
            Try 'to
                Dim encryptedDataGenerator = New PgpEncryptedDataGenerator(
                myEncryption, iCheck,
                New SecureRandom())

                ' Only the recipient key from the public-key file is added, so only its holder can
                ' decrypt. The buffer overload of Open lets output be written without knowing its
                ' total length.
                encryptedDataGenerator.AddMethod(m_encryptionKeys.PublicKey)

                'don't use the returned stream directly. You must call Close() on *this* stream
                Return encryptedDataGenerator.Open(outputStream, New Byte(BufferSize) {})

            Catch e As Exception
                ' Logs without rethrowing, so on failure the function returns Nothing and the
                ' error shows up when the next layer uses that stream.
                LogMessage(">>> ERROR in ChainEncryptedOut: " & e.Message, LogMessageEnum.eError, True)
            End Try
        End Function

        Private Shared Function ChainCompressedOut(
                ByVal encryptedOut As Stream) As Stream
            Try 'to
                ' gCompression is matched against the CompressionAlgorithmTag names,
                ' case-sensitively. An unmatched name throws, is logged below, and the caller
                ' receives Nothing.
                Dim comprDataGen = New PgpCompressedDataGenerator(DirectCast([Enum].Parse(GetType(CompressionAlgorithmTag), gCompression), CompressionAlgorithmTag))
                'don't use the returned stream directly. You must call Close() on *this* stream
                Return comprDataGen.Open(encryptedOut)
            Catch e As Exception
                LogMessage(">>> ERROR in ChainCompressedOut: " & e.Message, LogMessageEnum.eError, True)
            End Try
        End Function

        Private Shared Function ChainLiteralOut(
                ByVal compressedOut As Stream,
                ByVal file As FileInfo) As Stream
            Try
                ' Opening with a FileInfo records the file's name, length and modification time in
                ' the literal packet.
                Dim pgpLiteralDataGenerator As New PgpLiteralDataGenerator()
                ' This is the literal-data format character, and every accepted case of the Select
                ' below overwrites its initial value with a BouncyCastle constant.
                Dim t As Char = "b"
                Select Case gFileType
                    Case "Binary"
                        t = PgpLiteralData.Binary
                    Case "Text"
                        t = PgpLiteralData.Text
                    Case "Utf8"
                        t = PgpLiteralData.Utf8
                    Case Else
                        ' Caught by this method's own Catch, so the caller receives Nothing rather
                        ' than this exception.
                        Throw New ArgumentException("Unknown filetype: " & gFileType)
                End Select
                'don't use the returned stream directly. You must Close() *this* stream
                Return pgpLiteralDataGenerator.Open(compressedOut, t, file)
            Catch e As Exception
                LogMessage(">>> ERROR in ChainLiteralOut: " & e.Message, LogMessageEnum.eError, True)
            End Try
        End Function

        ''' <summary>
        ''' Builds the signer from the secret key's algorithm and myHashing, and signs as a binary
        ''' document because Is_Binary_Document is a constant True. It tags the signature with the
        ''' key's first user ID, then writes the one-pass signature packet that tells a reader which
        ''' hash to compute over the literal data that follows.
        ''' </summary>
        Private Function InitSignatureGenerator(
                    ByVal compressedOut As Stream) _
                    As PgpSignatureGenerator
            Try
                Const Is_Binary_Document As Boolean = True

                Dim publicKeyAlgorithm = Me.m_encryptionKeys.SecretKey.PublicKey.Algorithm

                Dim pgpSignatureGenerator = New PgpSignatureGenerator(
                publicKeyAlgorithm, Me.myHashing)

                pgpSignatureGenerator.InitSign(
                    If(Is_Binary_Document,
                    PgpSignature.BinaryDocument,
                    PgpSignature.CanonicalTextDocument),
                Me.m_encryptionKeys.PrivateKey)

                ' With no user IDs the loop body never runs, and the signature carries no hashed
                ' signer-user-ID subpacket.
                For Each userId In Me.m_encryptionKeys.SecretKey.PublicKey.GetUserIds()

                    Dim pgpSignatureSubPacketGenerator = New PgpSignatureSubpacketGenerator()

                    pgpSignatureSubPacketGenerator.SetSignerUserId(
                        False, CStr(userId))

                    pgpSignatureGenerator.SetHashedSubpackets(
                            pgpSignatureSubPacketGenerator.Generate())

                    ' Just the first one!!!
                    Exit For
                Next

                pgpSignatureGenerator.GenerateOnePassVersion(False).Encode(compressedOut)

                Return pgpSignatureGenerator

            Catch ex As Exception
                LogMessage(">>> ERROR in InitSignatureGenerator: " & ex.Message, LogMessageEnum.eError, True)
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Loads the recipient's encryption key and the signer's secret key from two separate key
    ''' files, then unlocks the signer's private key with the passphrase. PgpEncrypt encrypts with
    ''' PublicKey and signs with SecretKey and PrivateKey, and only this constructor sets them.
    ''' </summary>
    Public Class PgpEncryptionKeys
        Public PublicKey As PgpPublicKey
        Public PrivateKey As PgpPrivateKey
        Public SecretKey As PgpSecretKey

        Public Sub New(
                ByVal publicKeyPath As String,
                ByVal privateKeyPath As String,
                ByVal passPhrase As String)
            Try
                ' Every failure that reaches this constructor's Catch is logged and rethrown. ReadPublicKey
                ' and ReadSecretKey log their own failures and return Nothing: a missing secret key then
                ' fails in ReadPrivateKey, but PublicKey stays Nothing and only fails later, when it is used.
                If Not File.Exists(publicKeyPath) Then _
                    Throw New ArgumentException("Public key file not found", "publicKeyPath")

                If Not File.Exists(privateKeyPath) Then _
                    Throw New ArgumentException("Private key file not found", "privateKeyPath")

                ' Checked before any key file is read, so an empty passphrase fails without
                ' touching the key rings.
                If String.IsNullOrEmpty(passPhrase) Then _
                    Throw New ArgumentException("passPhrase is null or empty.", "passPhrase")

                Me.PublicKey = ReadPublicKey(publicKeyPath)
                Me.SecretKey = ReadSecretKey(privateKeyPath)

                ' Must run after ReadSecretKey, since it unlocks Me.SecretKey.
                Me.PrivateKey = ReadPrivateKey(passPhrase)
            Catch ex As Exception
                LogMessage(">>> ERROR in PgpEncryptionKeys: " & ex.Message, LogMessageEnum.eError, True)
                Throw
            End Try
        End Sub

        Private Function ReadSecretKey(
                ByVal privateKeyPath As String) As PgpSecretKey
            Try
                Dim secretKeyRing As PgpSecretKeyRingBundle
                Using keyFile As FileStream = File.OpenRead(privateKeyPath)
                    ' GetDecoderStream accepts both ASCII-armored and binary key files.
                    Dim inputStream As Stream = PgpUtilities.GetDecoderStream(keyFile)
                    secretKeyRing = New PgpSecretKeyRingBundle(inputStream)
                End Using

                Dim secretKey = GetFirstSecretKey(secretKeyRing)

                If secretKey Is Nothing Then Throw New ArgumentException("Can't find signing key in key ring.")

                Return secretKey
            Catch ex As Exception
                LogMessage(">>> ERROR in ReadSecretKey: " & ex.Message, LogMessageEnum.eError, True)
            End Try
        End Function

        ''' <summary>
        ''' Searches key rings in bundle order and returns the first key able to sign, so when there
        ''' are several signing keys the choice depends on their order in the file.
        ''' </summary>
        Private Function GetFirstSecretKey(ByVal secretKeyRingBundle As PgpSecretKeyRingBundle) As PgpSecretKey
            Try
                For Each kRing As PgpSecretKeyRing In secretKeyRingBundle.GetKeyRings()
                    ' FirstOrDefault yields Nothing for a ring with no signing key, and the loop
                    ' then moves to the next ring.
                    Dim secretKey = kRing.GetSecretKeys().Cast(Of PgpSecretKey)().Where(Function(k) k.IsSigningKey).FirstOrDefault()

                    If secretKey IsNot Nothing Then _
                            Return secretKey
                Next
                ' Reached only when no ring has a signing key; the Catch below logs it and falls
                ' through to Return Nothing.
                Throw New ArgumentException("Can't find secret key in key ring.")
            Catch ex As Exception
                LogMessage(">>> ERROR in GetFirstSecretKey: " & ex.Message, LogMessageEnum.eError, True)
            End Try
            Return Nothing
        End Function

        Private Function ReadPublicKey(
                ByVal publicKeyPath As String) _
                As PgpPublicKey
            Try
                Dim pgpPublicKeyRingBundle As PgpPublicKeyRingBundle
                Using keyFile As FileStream = File.OpenRead(publicKeyPath)
                    Dim inputStream As Stream = PgpUtilities.GetDecoderStream(keyFile)
                    pgpPublicKeyRingBundle = New PgpPublicKeyRingBundle(inputStream)
                End Using

                Dim pgpPublicKey = GetFirstPublicKey(pgpPublicKeyRingBundle)

                If pgpPublicKey Is Nothing Then Throw New ArgumentException("No encryption key found in public key ring.")

                Return pgpPublicKey
            Catch ex As Exception
                LogMessage(">>> ERROR in ReadPublicKey: " & ex.Message, LogMessageEnum.eError, True)
            End Try
        End Function

        ''' <summary>
        ''' Does the same search as GetFirstSecretKey but for the first encryption-capable public
        ''' key, which GetPublicKeys may yield as a subkey rather than the ring's primary key.
        ''' </summary>
        Private Function GetFirstPublicKey(
                ByVal publicKeyRingBundle As PgpPublicKeyRingBundle) _
                As PgpPublicKey
            Try
                For Each keyRing As PgpPublicKeyRing In publicKeyRingBundle.GetKeyRings()

                    Dim pgpPublicKey = keyRing.GetPublicKeys().Cast(Of PgpPublicKey)().Where(Function(k) k.IsEncryptionKey).FirstOrDefault()

                    If pgpPublicKey IsNot Nothing Then Return pgpPublicKey
                Next
                Throw New ArgumentException("Can't find public key in key ring.")
            Catch ex As Exception
                LogMessage(">>> ERROR in GetFirstPublicKey: " & ex.Message, LogMessageEnum.eError, True)
            End Try
            Return Nothing
        End Function

        Private Function ReadPrivateKey(
                ByVal passPhrase As String) _
                As PgpPrivateKey
            Try
                ' ExtractPrivateKey decrypts the secret key material with the passphrase. A wrong
                ' passphrase raises an exception here, which is logged and rethrown to the
                ' constructor.
                Dim privateKey = Me.SecretKey.ExtractPrivateKey(passPhrase.ToCharArray())

                If privateKey IsNot Nothing Then

                    Return privateKey
                End If

                Throw New ArgumentException("No private key found in secret key.")
            Catch ex As Exception
                LogMessage(">>> ERROR in ReadPrivateKey: " & ex.Message, LogMessageEnum.eError, True)
                Throw
            End Try
        End Function
    End Class
    ' ''######################################################################################

    Friend Sub RunPgpSignAndEncrypt(ByVal Data() As String, ByVal orgData() As String)
        ' Data holds positional settings: 1 input file, 2 output file, 3 public-key file, 4
        ' compression, 5 cipher, 6 file type, 7 private-key file, 8 hash, 9 passphrase and 10
        ' integrity flag. The passphrase is the only one of these not written to the log.
        Try
            LogMessage("-- PGP Siging and Encrypting [" & Data(1) & "] to [" & Data(2) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • private-key file: " & Data(7), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • hashing algorithm: " & Data(8), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • public-key file: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • compression: " & Data(4), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • encryption algorithm: " & Data(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • filetype: " & Data(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' CBool accepts True, False or numeric strings; any other value throws and ends the
            ' run in the Catch below.
            LogMessage(" • integrity check: " & CBool(Data(10)).ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' Stored in module fields because PgpEncrypt's stream-building methods read them there
            ' rather than from pgp.
            gCompression = Data(4) ' "Zip" 'Options: None, Zip, Zlib, BZip2
            gFileType = Data(6) ' "Binary" 'Options: Binary, Text, Utf8
            iCheck = CBool(Data(10))

            Dim encryptionKeys As New PgpEncryptionKeys(Data(3), Data(7), Data(9))
            Dim pgp As New PgpEncrypt(encryptionKeys)
            ' Enum.Parse needs exact SymmetricKeyAlgorithmTag and HashAlgorithmTag names, such as
            ' Aes256 and Sha256. An unknown name throws before the output file is created.
            pgp.myEncryption = [Enum].Parse(GetType(SymmetricKeyAlgorithmTag), Data(5))
            pgp.myHashing = [Enum].Parse(GetType(HashAlgorithmTag), Data(8))

            LogMessage(" • signing and encrypting ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' File.Create overwrites any existing file, and the Using closes it even if
            ' EncryptAndSign throws, leaving whatever was written by then.
            Using outputStream As Stream = File.Create(Data(2))
                pgp.EncryptAndSign(outputStream, New FileInfo(Data(1)))
            End Using
            ' EncryptAndSign logs its own errors and rethrows them, so this line runs only after
            ' it completes.
            LogMessage(" • output saved to: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            ' Errors stop here: they are logged and not rethrown, so the caller of
            ' RunPgpSignAndEncrypt sees no exception.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
End Module
