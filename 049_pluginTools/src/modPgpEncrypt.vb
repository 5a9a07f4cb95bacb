Imports System.IO
Imports Org.BouncyCastle.Bcpg
Imports Org.BouncyCastle.Bcpg.OpenPgp
Imports Org.BouncyCastle.Security
Module modPgpEncrypt
    ''' <summary>
    ''' Expects Data(1) as the file to encrypt, Data(2) as the output path, Data(3) as the
    ''' public-key file, and Data(4) and Data(5) as enum names for compression and cipher. Data(6)
    ''' is Binary, Text or Utf8, Data(7) and Data(8) are Boolean strings for armor and integrity,
    ''' and Data(9) is a key-ID filter that may be empty.
    ''' </summary>
    Friend Sub RunPgpEncrypt(ByVal Data() As String, ByVal orgData() As String)
        Try
            LogMessage("-- PGP Encrypting [" & Data(1) & "] to [" & Data(2) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
            LogMessage(" • public-key file: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
            LogMessage(" • compression: " & Data(4), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
            LogMessage(" • encryption algorithm: " & Data(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
            LogMessage(" • filetype: " & Data(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
            ' CBool throws InvalidCastException on a value that is not a Boolean string, and it
            ' does so before any file is created.
            LogMessage(" • armour: " & CBool(Data(7)).ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
            LogMessage(" • integrity check: " & CBool(Data(8)).ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging

            ' The output file is created before the key is read, so a failed encryption still
            ' leaves an empty or partial file at Data(2).
            Using outStream As Stream = File.Create(Data(2))
                EncryptFile(Data(3), outStream, Data(1), CBool(Data(7)), CBool(Data(8)), Data(4), Data(5), Data(6), Data(9))
            End Using

            LogMessage(" • output saved to: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging

            'logging
            '------------------------------
            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
            Exit Sub
        Catch ex As Exception
            ' EncryptFile rethrows after logging, so an error is logged twice and then swallowed
            ' here.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Sub EncryptFile(publickeyFile As String, outputStream As Stream, fileName As String, armor As Boolean,
                            withIntegrityCheck As Boolean, strCompression As String, strEncryption As String,
                            strFileType As String, strKeyID As String)
        Try
            Using publickeyStream As Stream = System.IO.File.OpenRead(publickeyFile)
                Dim pubKey As PgpPublicKey = ReadPublicKey(publickeyStream, strKeyID)

                If armor Then
                    ' The armor header and base64 text go to the same file, and the Using block in
                    ' RunPgpEncrypt still owns the underlying stream.
                    outputStream = New ArmoredOutputStream(outputStream)
                End If

                Dim bOut As MemoryStream = New MemoryStream()
                ' Enum.Parse matches the name given, so "Zip" gives CompressionAlgorithmTag.Zip,
                ' and an unknown name throws ArgumentException.
                Dim comData As PgpCompressedDataGenerator = New PgpCompressedDataGenerator(CType(System.Enum.Parse(GetType(CompressionAlgorithmTag), strCompression), CompressionAlgorithmTag))
                ' These are the OpenPGP literal-data format codes: b for binary, t for text and u
                ' for UTF-8.
                Dim litChar As Char = "b"c

                Select Case strFileType
                    Case "Binary"
                        litChar = "b"c
                    Case "Text"
                        litChar = "t"c
                    Case "Utf8"
                        litChar = "u"c
                    Case Else
                        Throw New ArgumentException("Unknown filetype: " & strFileType)
                End Select

                ' The whole input is compressed into memory first because gen.Open below needs the
                ' exact byte length, so the entire file is held in memory.
                PgpUtilities.WriteFileToLiteralData(comData.Open(bOut), litChar, New FileInfo(fileName))
                comData.Close()

                Dim bytes() As Byte = bOut.ToArray()

                Dim gen As PgpEncryptedDataGenerator = New PgpEncryptedDataGenerator(CType(System.Enum.Parse(GetType(SymmetricKeyAlgorithmTag), strEncryption), SymmetricKeyAlgorithmTag), withIntegrityCheck, New SecureRandom())
                gen.AddMethod(pubKey)

                ' Open the output stream for the encrypted data...
                Dim cOut As Stream = gen.Open(outputStream, bytes.Length)
                cOut.Write(bytes, 0, bytes.Length)
                cOut.Close()

                If armor Then
                    ' Closing the armored stream writes the armor trailer, and the armored output
                    ' is incomplete without it.
                    outputStream.Close()
                End If
            End Using

        Catch ex As Exception
            LogMessage(">>> ERROR in EncryptFile: " & ex.Message, LogMessageEnum.eError, True)
            Throw
        End Try
    End Sub

    Private Function ReadPublicKey(inputStream As Stream, strKeyID As String) As PgpPublicKey
        Try
            ' Accepts both armored and binary key files.
            inputStream = PgpUtilities.GetDecoderStream(inputStream)
            Dim pgpPub As PgpPublicKeyRingBundle = New PgpPublicKeyRingBundle(inputStream)

            ' The loop below leaves userID holding the last user ID of the last key in the last
            ' ring. It is used only as a label in the log and may not belong to the chosen key.
            Dim userID = ""

            For Each v As PgpPublicKeyRing In pgpPub.GetKeyRings()

                For Each w As PgpPublicKey In v.GetPublicKeys()
                    For Each u As String In w.GetUserIds()
                        userID = u
                    Next
                Next
            Next

            For Each k As PgpPublicKeyRing In pgpPub.GetKeyRings()

                For Each key As PgpPublicKey In k.GetPublicKeys()
                    ' Compares the end of the key ID in uppercase hex with the first
                    ' space-separated word of strKeyID, upper-cased. For example, "1a2b3c4d extra"
                    ' matches any encryption key whose hex ID ends in 1A2B3C4D, and an empty
                    ' filter takes the first encryption key found.
                    If key.IsEncryptionKey AndAlso (String.IsNullOrEmpty(strKeyID) OrElse Hex(key.KeyId).EndsWith(strKeyID.Trim().Split(" "c)(0).ToUpperInvariant())) Then

                        LogMessage(" • using KeyId: " & Hex(key.KeyId).ToString & " (" & userID & ")", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging
                        LogMessage(" • encrypting ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))                      'logging


                        Return key
                    End If
                Next
            Next

            ' Reached when no key is flagged for encryption or none matches the filter.
            Throw New ArgumentException("Can't find encryption key in key ring.")
        Catch ex As Exception
            LogMessage(">>> ERROR in ReadPublicKey: " & ex.Message, LogMessageEnum.eError, True)
            Throw
        End Try
    End Function

End Module
