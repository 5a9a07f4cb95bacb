''' <summary>
''' Signs an XML file with an enveloped XML digital signature. Data(1) is the file to sign, Data(2)
''' the output path, and Data(3) and Data(4) the certificate file and its password. The
''' certificate's private key signs a reference to the whole document, and the resulting Signature
''' element is appended as the last child of the root element. The document is then saved to the
''' output path, so that file is written only after signing succeeds. Any failure, from a wrong
''' password to unreadable XML, is logged as an error and not rethrown.
''' </summary>
Module modSignXML

    Friend Sub RunSignXML(ByVal Data() As String, ByVal DataOrg() As String)

        Try

            LogMessage("-- Signing XML file [" & Data(1) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            Dim X509 As New System.Security.Cryptography.X509Certificates.X509Certificate2(Data(3), Data(4), System.Security.Cryptography.X509Certificates.X509KeyStorageFlags.DefaultKeySet)
            Dim Xml As System.Xml.XmlDocument

            LogMessage(" • load XML file ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            Xml = New System.Xml.XmlDocument()
            ' Whitespace must stay exactly as loaded because it is part of the digested content;
            ' reformatting the file after signing invalidates the signature.
            Xml.PreserveWhitespace = True
            Xml.Load(Data(1))

            Dim signedxml As System.Security.Cryptography.Xml.SignedXml
            Dim reference As System.Security.Cryptography.Xml.Reference
            Dim env As System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform
            Dim KeyInfo As System.Security.Cryptography.Xml.KeyInfo
            Dim KeyInfoX509Data As System.Security.Cryptography.Xml.KeyInfoX509Data
            Dim issuerSerial As System.Security.Cryptography.Xml.X509IssuerSerial
            Dim xmlDigitalSignature As System.Xml.XmlElement

            LogMessage(" • signing (certificate issuer name: " & X509.IssuerName.Name & ") ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' Add the key to the SignedXml document.
            signedxml = New System.Security.Cryptography.Xml.SignedXml(Xml)
            signedxml.SigningKey = X509.PrivateKey
            ' Create a reference to be signed.
            reference = New System.Security.Cryptography.Xml.Reference()
            ' An empty URI makes the reference cover the entire document that will contain the
            ' signature.
            reference.Uri = ""
            ' Add an enveloped transformation to the reference.
            env = New System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform()
            ' The enveloped transform leaves the Signature element out of the digest; without it,
            ' appending the signature would change the very content it signs.
            reference.AddTransform(env)
            ' Add the reference to the SignedXml object.
            signedxml.AddReference(reference)
            KeyInfo = New System.Security.Cryptography.Xml.KeyInfo()
            KeyInfoX509Data = New System.Security.Cryptography.Xml.KeyInfoX509Data(X509)
            issuerSerial = New System.Security.Cryptography.Xml.X509IssuerSerial()
            issuerSerial.IssuerName = X509.IssuerName.Name
            issuerSerial.SerialNumber = X509.SerialNumber
            ' KeyInfo thus carries the certificate itself plus its issuer name and serial number,
            ' so a verifier can locate the certificate either way.
            KeyInfoX509Data.AddIssuerSerial(issuerSerial.IssuerName, issuerSerial.SerialNumber)
            KeyInfo.AddClause(KeyInfoX509Data)
            signedxml.KeyInfo = KeyInfo
            ' Compute the signature.
            signedxml.ComputeSignature()
            ' Get the XML representation of the signature and save
            ' it to an XmlElement object.
            xmlDigitalSignature = signedxml.GetXml()
            ' Add the signature to document.
            Xml.DocumentElement.AppendChild(Xml.ImportNode(xmlDigitalSignature, True))

            ' Save the signed file.
            LogMessage(" • Saving signed file to [" & Data(2) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Xml.Save(Data(2))
            X509.Reset()

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
