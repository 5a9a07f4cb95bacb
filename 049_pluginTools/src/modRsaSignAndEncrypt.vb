Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports pluginTools.modCommon.LogMessageEnum


Module modRsaSignAndEncrypt
	Sub RunRsaSignAndEncrypt(ByVal Data() As String, ByVal orgData() As String)
		Try
			If Data(7) = "" Then Data(7) = "DES-EDE3-CBC"

			'Data(1) = data filespec
			'Data(2) = output filespec
			'Data(3) = keypairfile with my private key
			'Data(4) = hash algorithm
			'Data(5) = recipient's public key file
			'Data(6) = private key password
			'Data(7) = key encryption algorithm

			LogMessage("-- Signing datafile [" & Data(1) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			LogMessage(" • private-key file:  " & Data(3), eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			LogMessage(" • signing (" & Data(4) & ")...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

			'create a certificate object
			Dim mySignerCert As New System.Security.Cryptography.X509Certificates.X509Certificate2(Data(3), Data(6), X509KeyStorageFlags.DefaultKeySet)

			'prepare the unencrypted information to be signed (read all data as bytes since we don't know if the file is binary or text):
			Dim vUnencryptedInfoData = IO.File.ReadAllBytes(Data(1))
			Dim vContentInfo As New ContentInfo(vUnencryptedInfoData)
			Dim oSignedCms As New SignedCms(vContentInfo, False)
			Dim myCmsSigner As New CmsSigner(mySignerCert)
			myCmsSigner.IncludeOption = X509IncludeOption.EndCertOnly
			Dim myVerifiedInfoDatab As Byte()

			'set the signing hash to either SHA1 (default) or SHA/256:
			Select Case Data(4)
				Case "SHA256" : myCmsSigner.DigestAlgorithm = New Oid("2.16.840.1.101.3.4.2.1")
				Case Else : myCmsSigner.DigestAlgorithm = New Oid("1.3.14.3.2.26")
			End Select

			'compute signature and encode signed message and save:
			oSignedCms.ComputeSignature(myCmsSigner)
			mySignerCert.Reset()
			myVerifiedInfoDatab = oSignedCms.Encode

			'encrypt the file using the recipient's public certificate:
			LogMessage(" • encrypting (" & Data(7) & ")...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			'7jul2020 - vEncryptionType must be explicitly loaded with well-know OID strings below.  .net writes
			'a "newly minted" newer algorithm (AES256) improperly (as far as I can tell).  So I fixed it
			'this way, even though it doesn't allow other algorithms to be used here.

			Dim vEncryptionType = New System.Security.Cryptography.Pkcs.AlgorithmIdentifier()
			Select Case Data(7)
				Case "DES-EDE3-CBC" : vEncryptionType.Oid = New Oid("1.2.840.113549.3.7")
				Case "AES256" : vEncryptionType.Oid = New Oid("AES256")
				Case Else : vEncryptionType.Oid = New Oid("1.2.840.113549.3.7")
			End Select


			Dim vVerifiedEncryptedInfoContent = New Pkcs.ContentInfo(myVerifiedInfoDatab)
			Dim vEnvelopedCms = New System.Security.Cryptography.Pkcs.EnvelopedCms(vVerifiedEncryptedInfoContent, vEncryptionType)
			Dim vRecipientCertificate As New System.Security.Cryptography.X509Certificates.X509Certificate2(Data(5))
			Dim vCmsRecipient = New System.Security.Cryptography.Pkcs.CmsRecipient(vRecipientCertificate)
			vEnvelopedCms.Encrypt(vCmsRecipient)
			Dim myEncryptedVerifiedInfoData = vEnvelopedCms.Encode

			LogMessage(" • saving...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			IO.File.WriteAllBytes(Data(2), myEncryptedVerifiedInfoData)
			LogMessage("-- Signed and encrypted file saved to [" & Data(2) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
		End Try

	End Sub

End Module
