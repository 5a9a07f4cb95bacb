Imports Org.BouncyCastle.Security	'v1.8.9 - added 3/21/2022 - breaks on .net 5?
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.IO
Imports System.Security.Permissions		'v1.9.0.0 added 9/7/2022
Imports Org.BouncyCastle.Asn1
Imports System.Timers
Imports pluginTools.modCommon.LogMessageEnum

Module modRsaDecryptAndVerify
	Private WithEvents lTimer As New Timers.Timer(1000.0)
	Dim myProcess As Process
	Sub RunRsaDecryptAndVerify(ByVal Data() As String, ByVal orgData() As String)
		'Data(1) = input filespec
		'Data(2) = output filespec
		'Data(3) = keypairfile with private key
		'Data(4) = keypair password
		'Data(5) = verify on/off/
		'Data(6) = signer cert file if verify on
		Try
			LogMessage("-- Decrypting datafile [" & Data(1) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
			LogMessage(" • decrypting (private key file: " & Data(3) & ")...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

			'decrypt the file (RecipientInfo = my private key):
			Dim vEnvelopedData As Byte()
			vEnvelopedData = CType((New Org.BouncyCastle.Cms.CmsEnvelopedDataParser(Io.File.ReadAllBytes(Data(1)))).GetRecipientInfos.GetRecipients.Cast(Of Object).ElementAtOrDefault(0), Org.BouncyCastle.Cms.RecipientInformation).GetContent(Org.BouncyCastle.Security.DotNetUtilities.GetKeyPair(New X509Certificate2(Data(3), Data(4), X509KeyStorageFlags.Exportable).PrivateKey).Private)

			'decode signature certificate
			Dim vVerifiedInfoData As Byte()
			Dim oSignedCms = New SignedCms()
			oSignedCms.Decode(vEnvelopedData)

			Try
				'verify certificate or embedded signature:								'v5.09
				If Data(5) = "1" Then														'v5.09
					LogMessage(" • verifying (using signer certificate file: " & Data(6) & ")...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))		'v5.09
					If Data(6) <> "" Then													'v5.09
						Dim vSignerCertificate As New X509Certificate2(Data(6))				'v5.09
						Dim vCertCollection As New X509Certificate2Collection()					'v5.09		
						vCertCollection.Add(vSignerCertificate)									'v5.09
						'-check certificate chain and signature: (toggle when signature doesn't carry a valid certificate):
						oSignedCms.CheckSignature(vCertCollection, False) 						'v5.09
					Else																		'v5.09
						'-check certificate chain and signature: (toggle when signature doesn't carry a valid certificate):
						oSignedCms.CheckSignature(False)										'v5.09
					End If																		'v5.09
				Else																		'v5.09
					LogMessage(" • verifying (signature only)...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))		'v5.09
					oSignedCms.CheckSignature(True)												'v5.09
				End If																		'v5.09

				'retrieve the signed/verified file:
				vVerifiedInfoData = oSignedCms.ContentInfo.Content

				Io.File.WriteAllBytes(Data(2), vVerifiedInfoData)
				LogMessage("-- Decrypted/verified message saved to [" & Data(2) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

			Catch eCrypto As CryptographicException
				LogMessage(">>> ERROR in " & gCommandName & ", verification failed:  " & eCrypto.Message, eError, True)
			End Try

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
		End Try

	End Sub


End Module
