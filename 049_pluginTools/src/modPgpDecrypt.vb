Imports System.IO
Imports Org.BouncyCastle.Bcpg
Imports Org.BouncyCastle.Bcpg.OpenPgp
Imports Org.BouncyCastle.Utilities.IO

Module modPgpDecrypt

    ''' <summary>
    ''' Expects Data(1) as the encrypted input path, Data(2) as the output path, Data(3) as the
    ''' secret-key ring file and Data(4) as the passphrase. Data is indexed directly, so a shorter
    ''' array raises IndexOutOfRangeException, which the catch below logs; orgData is not read here.
    ''' </summary>
    Friend Sub RunPgpDecrypt(ByVal Data() As String, ByVal orgData() As String)
        Try
            ' Each normal log call takes its third argument from the AutoLog setting in the first
            ' runtime-settings row, while every error call passes True.
            LogMessage("-- PGP Decrypting [" & Data(1) & "] to [" & Data(2) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
            LogMessage(" • private-key file: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging

            'logging
            Using encFileStream As Stream = File.OpenRead(Data(1))
                ' Both streams stay open for the whole of Decrypt2, which reads them lazily
                ' through object factories, and are closed only after it returns or throws.
                Using keyIn As Stream = File.OpenRead(Data(3))
                    LogMessage(" • decrypting ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
                    ' Decrypt2 rethrows PgpException and lets other exceptions pass, so any
                    ' failure skips the "output saved" lines and lands in the catch here.
                    Decrypt2(encFileStream, keyIn, Data(4), Data(2))
                End Using
            End Using

            LogMessage(" • output saved to: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
            Exit Sub
        Catch ex As Exception
            ' Failures are logged and swallowed, so the caller gets no exception or return value
            ' that tells success from failure.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the same steps as Decrypt2, but checks integrity before reading the payload and logs
    ''' every exception instead of rethrowing, so its caller never sees a failure.
    ''' </summary>
    Private Sub Decrypt(inputStream As Stream, privateKeyStream As Stream, passPhrase As String, outputFile As String)
        Try
            Dim pgpF As PgpObjectFactory = New PgpObjectFactory(PgpUtilities.GetDecoderStream(inputStream))
            ' GetDecoderStream accepts both ASCII-armored and binary input, for the message and
            ' for the key ring alike.
            Dim pgpSec As New PgpSecretKeyRingBundle(PgpUtilities.GetDecoderStream(privateKeyStream))
            Dim o As PgpObject = Nothing

            If pgpF IsNot Nothing Then
                o = pgpF.NextPgpObject()
            End If

            Dim encP As PgpEncryptedDataList = Nothing

            'The first object might be a PGP marker packet.
            If TypeOf o Is PgpEncryptedDataList Then
                encP = CType(o, PgpEncryptedDataList)
            Else
                ' If the second object is not an encrypted-data list either, the cast throws
                ' InvalidCastException, which the catch below logs.
                encP = CType(pgpF.NextPgpObject(), PgpEncryptedDataList)
            End If

            '
            ' Find the secret key
            '
            Dim sKey As PgpPrivateKey = Nothing
            Dim pbe As PgpPublicKeyEncryptedData = Nothing
            Dim clear As PgpObject
            ' Each entry names one recipient key ID, and the first one whose secret key is in the
            ' ring and unlocks with the passphrase is taken.
            For Each pked As PgpPublicKeyEncryptedData In encP.GetEncryptedDataObjects()
                sKey = FindSecretKey(pgpSec, pked.KeyId, passPhrase.ToCharArray())

                If sKey IsNot Nothing Then
                    pbe = pked
                    Exit For
                End If
            Next

            If pbe.IsIntegrityProtected() Then
                If Not pbe.Verify() Then
                    Throw New PgpException("Message failed integrity check.")
                Else
                    LogMessage("message integrity check passed.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            Else
                LogMessage("no message integrity check.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

            If sKey Is Nothing Then
                Throw New ArgumentException("Secret key for message not found.")
            End If

            Dim newF As PgpObjectFactory = Nothing

            Using plain As Stream = pbe.GetDataStream(sKey)
                newF = New PgpObjectFactory(plain)
            End Using

            clear = newF.NextPgpObject()

            ' A compressed payload holds a literal packet, which may follow a one-pass signature
            ' list; that list is skipped and not verified.
            If TypeOf clear Is PgpCompressedData Then
                Dim cData As PgpCompressedData = CType(clear, PgpCompressedData)
                Dim pgpFact As PgpObjectFactory = Nothing

                Using compDataIn As Stream = cData.GetDataStream()
                    pgpFact = New PgpObjectFactory(compDataIn)
                End Using

                clear = pgpFact.NextPgpObject()

                Dim ld As PgpLiteralData = Nothing

                If TypeOf clear Is PgpOnePassSignatureList Then
                    clear = pgpFact.NextPgpObject()
                End If

                ld = CType(clear, PgpLiteralData)

                Using fOut As Stream = File.Create(outputFile)
                    ld.GetInputStream().CopyTo(fOut)
                End Using

            ElseIf (TypeOf clear Is PgpLiteralData) Then
                Dim ld As PgpLiteralData = CType(clear, PgpLiteralData)

                Using fOut As Stream = File.Create(outputFile)
                    ld.GetInputStream().CopyTo(fOut)
                End Using
            ElseIf (TypeOf clear Is PgpOnePassSignatureList) Then
                Throw New PgpException("Encrypted message contains a signed message - not literal data.")
            Else
                ' Any other packet type, including a marker packet in this position, ends
                ' decryption with this error.
                Throw New PgpException("Message is not a simple encrypted file - type unknown.")
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Decrypt: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Decrypts with the first recipient key found in the ring, writes the literal payload to
    ''' outputFile, and only afterwards checks the integrity tag.
    ''' </summary>
    Private Sub Decrypt2(inputStream As Stream, privateKeyStream As Stream, passPhrase As String, outputFile As String)
        Try
            Dim pgpF As PgpObjectFactory = Nothing
            Dim encP As PgpEncryptedDataList = Nothing
            Dim o As PgpObject = Nothing
            Dim sKey As PgpPrivateKey = Nothing
            Dim pbe As PgpPublicKeyEncryptedData = Nothing
            Dim pgpSec As PgpSecretKeyRingBundle = Nothing

            pgpF = New PgpObjectFactory(PgpUtilities.GetDecoderStream(inputStream))
            pgpSec = New PgpSecretKeyRingBundle(PgpUtilities.GetDecoderStream(privateKeyStream))

            If pgpF IsNot Nothing Then
                o = pgpF.NextPgpObject()
            End If

            'The first object might be a PGP marker packet.
            If TypeOf o Is PgpEncryptedDataList Then
                encP = CType(o, PgpEncryptedDataList)
            Else
                ' Same marker-packet handling as in Decrypt, but here a second non-list object
                ' raises InvalidCastException, which is not a PgpException and so passes straight
                ' to the caller.
                encP = CType(pgpF.NextPgpObject(), PgpEncryptedDataList)
            End If

            For Each pked As PgpPublicKeyEncryptedData In encP.GetEncryptedDataObjects()

                ' FindSecretKey returns Nothing both when the key ID is not in the ring and when
                ' unlocking fails, for example with a wrong passphrase, so the loop moves on to
                ' the next recipient in either case.
                sKey = FindSecretKey(pgpSec, pked.KeyId, passPhrase.ToCharArray())

                If sKey IsNot Nothing Then
                    pbe = pked
                    Exit For
                End If
            Next

            ' Reached when no recipient key ID matched a key that the passphrase could unlock.
            ' This ArgumentException escapes the PgpException catch and is logged by
            ' RunPgpDecrypt.
            If sKey Is Nothing Then
                Throw New ArgumentException("Secret key for message not found.")
            End If

            Dim newF As PgpObjectFactory = Nothing
            Dim clear As PgpObject = Nothing

            ' Decrypts with the symmetric session key that sKey unwraps from the matching
            ' recipient packet.
            Dim plain As Stream = pbe.GetDataStream(sKey)
            newF = New PgpObjectFactory(plain)

            clear = newF.NextPgpObject()

            If (TypeOf clear Is PgpCompressedData) Then
                Dim cData As PgpCompressedData = CType(clear, PgpCompressedData)
                Dim pgpFact As PgpObjectFactory = Nothing

                Dim compDataIn As Stream = cData.GetDataStream()
                pgpFact = New PgpObjectFactory(compDataIn)

                clear = pgpFact.NextPgpObject()

                ' A signed message inside compression starts with a one-pass signature list, which
                ' is skipped to reach the literal data; the signature itself is never checked.
                If TypeOf clear Is PgpOnePassSignatureList Then
                    clear = pgpFact.NextPgpObject()
                    Dim ld As PgpLiteralData = Nothing
                    ld = CType(clear, PgpLiteralData)

                    Using fOut As Stream = File.Create(outputFile)

                        Streams.PipeAll(ld.GetInputStream(), fOut)
                    End Using
                Else
                    Dim ld As PgpLiteralData = Nothing
                    ld = CType(clear, PgpLiteralData)

                    Using fOut As Stream = File.Create(outputFile)

                        Streams.PipeAll(ld.GetInputStream(), fOut)
                    End Using

                End If
            ElseIf (TypeOf clear Is PgpLiteralData) Then
                Dim ld As PgpLiteralData = CType(clear, PgpLiteralData)
                ' The file name stored in the literal packet is read but not used, and output
                ' always goes to outputFile.
                Dim outFileName As String = ld.FileName

                Using fOut As Stream = File.Create(outputFile)

                    Streams.PipeAll(ld.GetInputStream(), fOut)

                End Using
            ElseIf TypeOf clear Is PgpOnePassSignatureList Then
                Throw New PgpException("Encrypted message contains a signed message - not literal data.")
            Else
                Throw New PgpException("Message is not a simple encrypted file - type unknown.")
            End If

            ' The check runs after the payload has been copied out, so the modification-detection
            ' hash has seen the full decrypted stream by the time Verify compares it.
            If pbe IsNot Nothing Then
                If pbe.IsIntegrityProtected() Then

                    If Not pbe.Verify() Then
                        ' On a failed check the written output is removed, so altered plaintext is
                        ' not left behind under outputFile.
                        If File.Exists(outputFile) Then
                            File.Delete(outputFile)
                        End If
                        Throw New PgpException("Message failed integrity check.")
                    Else
                        LogMessage(" • message integrity check passed.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    End If
                Else
                    LogMessage(" • no message integrity check.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            End If
        Catch ex As PgpException
            LogMessage(">>> ERROR in Decrypt: " & ex.Message, LogMessageEnum.eError, True)
            ' PgpExceptions are logged here under the name Decrypt and then rethrown, so
            ' RunPgpDecrypt logs them a second time.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the unlocked private key for keyId, or Nothing when the ring has no such key.
    ''' </summary>
    Private Function FindSecretKey(pgpSec As PgpSecretKeyRingBundle, keyId As Long, pass As Char()) As PgpPrivateKey
        Try

            Dim pgpSecKey As PgpSecretKey = pgpSec.GetSecretKey(keyId)

            If pgpSecKey Is Nothing Then
                Return Nothing
            End If

            ' Unlocking with a wrong passphrase throws. The catch logs it and the function then
            ' ends without a Return, so Nothing comes back to the caller.
            Return pgpSecKey.ExtractPrivateKey(pass)

        Catch ex As Exception
            LogMessage(">>> ERROR in FindSecretKey: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Function

End Module
