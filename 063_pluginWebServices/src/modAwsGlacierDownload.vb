Imports System.IO
Imports Amazon.Glacier
Imports Amazon.Glacier.Model
Imports Amazon.Glacier.Transfer
Imports Amazon.Runtime
Module modAwsGlacierDownload

#Region "Command: GLACIER DOWNLOAD"

	''' <summary>
	''' Data(4) selects the region and Data(3) is passed as the vault. Data(1) is the archive ID,
	''' Data(2) the target file, and Data(5) and Data(6) the credentials.
	''' </summary>
	Friend Sub RunAwsGlacierDownload(Data() As String, orgData() As String)

		Try
			' Command: GLACIER DOWNLOAD {ArchiveID} TO {Location} [FROM Region@VaultName [API AccessKeyID [SECRET SecretAccessKey]]]
			'   {ArchiveID}				1	ID of the archive to be downloaded
			'   {Location}				2	The full path of the file to save the archive to
			'   Region					3	The name of the Amazon Region to connect to
			'									Required if VaultName or any API properties are specified, otherwise the default will be used
			'   VaultName				4	The name of the vault the archive is located in
			'   AccessKeyID				5	The access key for your AWS account
			'   SecretAccessKey			6	The secret access key for your AWS account

			LogMessage("-- Downloading archive from Amazon Glacier [" & Data(3) & "@" & Data(4) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			' This is reset on every run so the progress handler logs its start line once per
			' download, not once per session.
			bDownbloadStarted = False

			' Get RegionEndpoint
			Dim myRegion As Amazon.RegionEndpoint = Nothing
			For Each region As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
				If region.ToString() = Data(4) OrElse region.SystemName = Data(4) Then myRegion = region : Exit For
			Next
			If myRegion Is Nothing Then LogMessage(">>> ERROR in " & gCommandName & ": Could not determine RegionEndpoint!", LogMessageEnum.eError, True) : Exit Sub

			LogMessage(" • connecting...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			Using myManager As New ArchiveTransferManager(Data(5), Data(6), myRegion)

			LogMessage(" • downloading [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			LogMessage(" • waiting for download to become ready (this takes about 4 hours)...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			' This call blocks until the retrieval job finishes and the file is written, so the
			' command holds the thread for the whole wait.
			myManager.Download(Data(3), Data(1), Data(2), _
												   New DownloadOptions() With {.StreamTransferProgress = New System.EventHandler(Of StreamTransferProgressArgs)(AddressOf DownloadProgess)})
			LogMessage(" • download complete [" & Data(2) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			End Using

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try

	End Sub

	Private bDownbloadStarted As Boolean = False

	''' <summary>
	''' This is called repeatedly while bytes arrive. Only the first call logs; the flag suppresses
	''' the rest.
	''' </summary>
	Friend Sub DownloadProgess(ByVal sender As Object, ByVal e As Amazon.Runtime.StreamTransferProgressArgs)
		If bDownbloadStarted = False Then
			LogMessage(" • downloading...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			bDownbloadStarted = True
		End If

	End Sub

#End Region

End Module
