Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Org.BouncyCastle.Bcpg
Imports Org.BouncyCastle.Bcpg.OpenPgp
Imports Org.BouncyCastle.Crypto.Generators
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Math
Imports Org.BouncyCastle.Security
Imports Xunit

''' <summary>Base64, HMAC tamper protection, PGP, CMS (RSA) and XML signatures, on files and keys the tests make.</summary>
Public Class CryptoTests

    <Fact>
    Public Sub Base64EncodeAndDecodeRoundTrip()
        Dim dir As String = NewDir("base64")
        Dim source As String = Path.Combine(dir, "in.bin"), encoded As String = Path.Combine(dir, "in.b64"), decoded As String = Path.Combine(dir, "sub", "out.bin")
        Dim bytes As Byte() = Enumerable.Range(0, 300).Select(Function(i) CByte(i Mod 256)).ToArray()
        File.WriteAllBytes(source, bytes)
        Using plugin As pluginTools.comClass = NewPlugin("Base64Encode")
            ' text in, to a variable only
            Dim args As String() = Data("Hello", "", "0", "0", "1", "<b64>")
            pluginTools.modBase64Encode.RunBase64Encode(args, args)
            Assert.Equal("SGVsbG8=", Variable(plugin, "<b64>"))
            ' file in, file out; then decoded into a folder that is made on the way
            args = Data(source, encoded, "0", "0", "0", "")
            pluginTools.modBase64Encode.RunBase64Encode(args, args)
            Assert.Equal(Convert.ToBase64String(bytes), File.ReadAllText(encoded))
            pluginTools.modCommon.gCommandName = "Base64Decode"
            args = Data(encoded, decoded, "0", "1", "")
            pluginTools.modBase64Decode.RunBase64Decode(args, args)
            Assert.Equal(bytes, File.ReadAllBytes(decoded))
            ' Base64 text instead of a file
            args = Data("QUJD", Path.Combine(dir, "abc.txt"), "0", "0", "UTF8")
            pluginTools.modBase64Decode.RunBase64Decode(args, args)
            Assert.Equal("ABC", File.ReadAllText(Path.Combine(dir, "abc.txt")))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub Base64RefusesToOverwriteAndReportsBadData()
        Dim dir As String = NewDir("base64errors")
        Dim encoded As String = Path.Combine(dir, "in.b64"), target As String = Path.Combine(dir, "out.bin")
        File.WriteAllText(encoded, "QUJD")
        File.WriteAllText(target, "keep")
        Using plugin As pluginTools.comClass = NewPlugin("Base64Decode")
            Dim args As String() = Data(encoded, target, "0", "0", "")
            pluginTools.modBase64Decode.RunBase64Decode(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("OVERWRITE=OFF", ErrorMessage(plugin))
            Assert.Equal("keep", File.ReadAllText(target))
            pluginTools.modCommon.gError = False
            args = Data("not base64!", Path.Combine(dir, "bad.bin"), "1", "0", "")
            pluginTools.modBase64Decode.RunBase64Decode(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("Base64DecodeData", ErrorMessage(plugin))
            ' Base64 text with overwrite off: the existing file stays too
            pluginTools.modCommon.gSettingsRuntime.Rows(0)("ErrorMessage") = ""
            args = Data("QUJD", target, "0", "0", "")
            pluginTools.modBase64Decode.RunBase64Decode(args, args)
            Assert.Contains("OVERWRITE=OFF", ErrorMessage(plugin))
            Assert.Equal("keep", File.ReadAllText(target))
        End Using
    End Sub

    ''' <summary>DEFAULT method: TK00 opening record, the file, TK99 closing record with the 16-byte HMAC-SHA256 MAC.</summary>
    <Fact>
    Public Sub HMACsignAddsTamperProtectionRecords()
        Dim dir As String = NewDir("hmac")
        Dim source As String = Path.Combine(dir, "pay.txt"), signed As String = Path.Combine(dir, "pay.signed")
        File.WriteAllBytes(source, Encoding.ASCII.GetBytes("0512345678" & vbCrLf & "2000000001 REF 12345 ").Concat(New Byte() {&HE4, 13, 10}).ToArray())
        Dim key As String = "1234567890ABCDEF1234567890ABCDEF"
        Using plugin As pluginTools.comClass = NewPlugin("HMACsign")
            Dim args As String() = Data(source, key, signed, "1", "<mac>", "1", "0", "DEFAULT", "0", "0", "", "", "", "", "", "", "", "", "", "")
            pluginTools.modHMACsign.RunHMACsign(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))

            Dim rec As String = Now.ToString("yyMMdd")
            Dim tk00 As String = "00" & rec & "HMAC" & New String(" "c, 68)
            Dim keyBytes As Byte() = Enumerable.Range(0, key.Length \ 2).Select(Function(i) Convert.ToByte(key.Substring(i * 2, 2), 16)).ToArray()
            Dim mac As String
            Using h As New HMACSHA256(keyBytes)
                mac = BitConverter.ToString(h.ComputeHash(Encoding.ASCII.GetBytes(tk00 & "05123456782000000001 REF 12345 ").Concat(New Byte() {195}).ToArray()), 0, 16).Replace("-", "")
            End Using
            Assert.Equal(mac, Variable(plugin, "<mac>"))
            Dim lines As String() = File.ReadAllText(signed).Split({vbCrLf}, StringSplitOptions.None)
            Assert.Equal(tk00, lines(0))
            Assert.Equal("0512345678", lines(1))
            Assert.StartsWith("99" & rec, lines.Last())
            Assert.EndsWith(mac & "        ", lines.Last())
            Assert.Equal(Encoding.ASCII.GetBytes(tk00 & vbCrLf & "0512345678"), File.ReadAllBytes(signed).Take(tk00.Length + 12).ToArray())
            ' "skip last line" (Data(7)): the same bytes, so the same MAC
            args(7) = "1"
            pluginTools.modHMACsign.RunHMACsign(args, args)
            Assert.Equal(mac, Variable(plugin, "<mac>"))

            ' an unknown method is refused and writes nothing
            File.Delete(signed)
            pluginTools.modHMACsign.RunHMACsign(Data(source, key, signed, "0", "", "0", "0", "SHA1", "0", "0", "", "", "", "", "", "", "", "", "", ""), args)
            Assert.True(plugin.RunError)
            Assert.False(File.Exists(signed))
        End Using
    End Sub

    ''' <summary>An RSA key pair the tests make, written as an armoured public and secret key ring.</summary>
    Private Shared Sub MakePgpKeys(pubFile As String, secFile As String, passPhrase As String)
        Dim kpg As New RsaKeyPairGenerator()
        kpg.Init(New RsaKeyGenerationParameters(BigInteger.ValueOf(&H10001), New SecureRandom(), 1024, 12))
        Dim kp = kpg.GenerateKeyPair()
        Dim secret As New PgpSecretKey(PgpSignature.DefaultCertification, PublicKeyAlgorithmTag.RsaGeneral, kp.Public, kp.Private, DateTime.UtcNow,
                                       "pluginTools test <test@localhost>", SymmetricKeyAlgorithmTag.Aes256, passPhrase.ToCharArray(), Nothing, Nothing, New SecureRandom())
        Using fs As Stream = File.Create(secFile), armored As New ArmoredOutputStream(fs)
            secret.Encode(armored)
        End Using
        Using fs As Stream = File.Create(pubFile), armored As New ArmoredOutputStream(fs)
            secret.PublicKey.Encode(armored)
        End Using
    End Sub

    <Fact>
    Public Sub PgpEncryptDecryptAndSignRoundTrip()
        Dim dir As String = NewDir("pgp")
        Dim pub As String = Path.Combine(dir, "pub.asc"), sec As String = Path.Combine(dir, "sec.asc")
        MakePgpKeys(pub, sec, "pass phrase")
        Dim plain As String = Path.Combine(dir, "plain.txt")
        File.WriteAllText(plain, "payment batch 42")
        Using plugin As pluginTools.comClass = NewPlugin("PgpEncrypt")
            Dim args As String() = Data(plain, Path.Combine(dir, "plain.pgp"), pub, "Zip", "Aes256", "Binary", "1", "1", "")
            pluginTools.modPgpEncrypt.RunPgpEncrypt(args, args)
            Assert.StartsWith("-----BEGIN PGP MESSAGE-----", File.ReadAllText(Path.Combine(dir, "plain.pgp")))
            pluginTools.modCommon.gCommandName = "PgpDecrypt"
            args = Data(Path.Combine(dir, "plain.pgp"), Path.Combine(dir, "out.txt"), sec, "pass phrase")
            pluginTools.modPgpDecrypt.RunPgpDecrypt(args, args)
            Assert.Equal("payment batch 42", File.ReadAllText(Path.Combine(dir, "out.txt")))
            ' a key ring with two recipients: the key ID picked in the setup (as its list shows it) decides who can open it
            Dim pub2 As String = Path.Combine(dir, "pub2.asc"), sec2 As String = Path.Combine(dir, "sec2.asc"), ring As String = Path.Combine(dir, "ring.pgp")
            MakePgpKeys(pub2, sec2, "second phrase")
            Dim keyIds As New List(Of Long)
            Using fs As Stream = File.Create(ring)
                For Each f As String In {pub, pub2}
                    Using s As Stream = File.OpenRead(f)
                        Dim keyRing As New PgpPublicKeyRing(PgpUtilities.GetDecoderStream(s))
                        keyRing.Encode(fs)
                        keyIds.Add(keyRing.GetPublicKey().KeyId)
                    End Using
                Next
            End Using
            For Each recipient In {(keyIds(0), sec, "pass phrase"), (keyIds(1), sec2, "second phrase")}
                args = Data(plain, Path.Combine(dir, "ring.pgp.out"), ring, "Zip", "Aes256", "Binary", "0", "1", Hex(recipient.Item1) & " (masterkey)")
                pluginTools.modPgpEncrypt.RunPgpEncrypt(args, args)
                File.Delete(Path.Combine(dir, "out4.txt"))
                args = Data(Path.Combine(dir, "ring.pgp.out"), Path.Combine(dir, "out4.txt"), recipient.Item2, recipient.Item3)
                pluginTools.modPgpDecrypt.RunPgpDecrypt(args, args)
                Assert.Equal("payment batch 42", File.ReadAllText(Path.Combine(dir, "out4.txt")))
            Next

            pluginTools.modCommon.gCommandName = "PgpSignAndEncrypt"
            args = Data(plain, Path.Combine(dir, "signed.pgp"), pub, "Zip", "Aes256", "Binary", sec, "Sha256", "pass phrase", "1")
            pluginTools.modPgpSignAndEncrypt.RunPgpSignAndEncrypt(args, args)
            pluginTools.modCommon.gCommandName = "PgpDecrypt"
            args = Data(Path.Combine(dir, "signed.pgp"), Path.Combine(dir, "out2.txt"), sec, "pass phrase")
            pluginTools.modPgpDecrypt.RunPgpDecrypt(args, args)
            Assert.Equal("payment batch 42", File.ReadAllText(Path.Combine(dir, "out2.txt")))
            Assert.False(plugin.RunError, ErrorMessage(plugin))

            ' the wrong pass phrase opens nothing
            args = Data(Path.Combine(dir, "plain.pgp"), Path.Combine(dir, "out3.txt"), sec, "wrong")
            pluginTools.modPgpDecrypt.RunPgpDecrypt(args, args)
            Assert.True(plugin.RunError)
            Assert.False(File.Exists(Path.Combine(dir, "out3.txt")) AndAlso File.ReadAllText(Path.Combine(dir, "out3.txt")) = "payment batch 42")
        End Using
    End Sub

    ''' <summary>The CMS messages go to and come from openssl, the partner's side.</summary>
    <Fact>
    Public Sub RsaSignAndEncryptAndDecryptAndVerifyWithAPartner()
        Dim dir As String = NewDir("rsa")
        Dim sender As String = MakeCertificate(dir, "sender"), recipient As String = MakeCertificate(dir, "recipient")
        Dim plain As String = Path.Combine(dir, "msg.txt")
        File.WriteAllText(plain, "signed and sealed")
        Using plugin As pluginTools.comClass = NewPlugin("RsaSignAndEncrypt")
            ' ours: signed by the sender, sealed for the recipient, who opens it with openssl
            Dim args As String() = Data(plain, Path.Combine(dir, "out.p7m"), sender & ".pfx", "SHA256", recipient & ".cer", "secret", "AES256")
            pluginTools.modRsaSignAndEncrypt.RunRsaSignAndEncrypt(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal(0, Run("openssl", $"cms -decrypt -inform DER -in ""{dir}/out.p7m"" -inkey ""{recipient}.key"" -recip ""{recipient}.pem"" -out ""{dir}/inner.der"""))
            ' the sealed content is the signed message as an OCTET STRING
            Dim inner As Byte() = File.ReadAllBytes(Path.Combine(dir, "inner.der"))
            Dim signedCms As New Pkcs.SignedCms()
            signedCms.Decode(inner.Skip(If(inner(1) < &H80, 2, 2 + (inner(1) And &H7F))).ToArray())
            signedCms.CheckSignature(New X509Certificates.X509Certificate2Collection(New X509Certificates.X509Certificate2(sender & ".cer")), True)
            Assert.Equal("signed and sealed", Encoding.ASCII.GetString(signedCms.ContentInfo.Content))

            ' theirs: signed and sealed by openssl, opened and verified here
            Run("openssl", $"cms -sign -binary -nodetach -in ""{plain}"" -signer ""{sender}.pem"" -inkey ""{sender}.key"" -outform DER -out ""{dir}/signed.der""")
            Run("openssl", $"cms -encrypt -binary -aes256 -in ""{dir}/signed.der"" -outform DER -out ""{dir}/in.p7m"" ""{recipient}.pem""")
            pluginTools.modCommon.gCommandName = "RsaDecryptAndVerify"
            args = Data(Path.Combine(dir, "in.p7m"), Path.Combine(dir, "opened.txt"), recipient & ".pfx", "secret", "0", "")
            pluginTools.modRsaDecryptAndVerify.RunRsaDecryptAndVerify(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("signed and sealed", File.ReadAllText(Path.Combine(dir, "opened.txt")))

            ' a full check needs the signer's chain trusted, which a self-signed sender is not: refused, nothing written
            args = Data(Path.Combine(dir, "in.p7m"), Path.Combine(dir, "opened2.txt"), recipient & ".pfx", "secret", "1", sender & ".cer")
            pluginTools.modRsaDecryptAndVerify.RunRsaDecryptAndVerify(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("verification failed", ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "opened2.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub SignXMLAddsAnEnvelopedSignature()
        Dim dir As String = NewDir("signxml")
        Dim cert As String = MakeCertificate(dir, "signer")
        Dim source As String = Path.Combine(dir, "doc.xml"), signed As String = Path.Combine(dir, "signed.xml")
        File.WriteAllText(source, "<Order><Id>7</Id><Amount>12.50</Amount></Order>")
        Using plugin As pluginTools.comClass = NewPlugin("SignXML")
            Dim args As String() = Data(source, signed, cert & ".pfx", "secret")
            pluginTools.modSignXML.RunSignXML(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Dim doc As New System.Xml.XmlDocument With {.PreserveWhitespace = True}
        doc.Load(signed)
        Dim check As New Xml.SignedXml(doc)
        check.LoadXml(CType(doc.GetElementsByTagName("Signature", Xml.SignedXml.XmlDsigNamespaceUrl)(0), System.Xml.XmlElement))
        Dim certificate As New X509Certificates.X509Certificate2(cert & ".cer")
        Assert.True(check.CheckSignature(certificate, True))
        ' a changed amount no longer matches the signature
        doc.GetElementsByTagName("Amount")(0).InnerText = "99.00"
        Assert.False(check.CheckSignature(certificate, True))
    End Sub
End Class
