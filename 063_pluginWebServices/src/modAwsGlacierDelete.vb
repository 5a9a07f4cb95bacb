Imports Amazon.Glacier
Imports Amazon.Glacier.Model
Imports Amazon.Glacier.Transfer
Module modAwsGlacierDelete

#Region "Command: GLACIER DELETE"

	''' <summary>
	''' Fields used here: Data(1) is the archive ID, Data(2) the vault, Data(3) the region, and
	''' Data(4) and Data(5) the credentials. Failures are logged, not rethrown.
	''' </summary>
	Friend Sub RunAwsGlacierDelete(Data() As String, orgData() As String)

		Try
			' Command: GLACIER DELETE {ArchiveID} [FROM Region@VaultName [API AccessKeyID [SECRET SecretAccessKey]]]
			'   {ArchiveID}				1	ID of the archive to be deleted
			'   Region					2	The name of the Amazon Region to connect to
			'									Required if VaultName or any API properties are specified, otherwise the default will be used
			'   VaultName				3	The name of the vault the archive is located in
			'   AccessKeyID				4	The access key for your AWS account
			'   SecretAccessKey			5	The secret access key for your AWS account

			LogMessage("-- Deleting archive from Amazon Glacier [" & Data(2) & "@" & Data(3) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			' Get RegionEndpoint
			Dim myRegion As Amazon.RegionEndpoint = Nothing
			' The region text must equal an endpoint's ToString() text or system name exactly. No partial or
			' case-insensitive match is tried.
			For Each region As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
				If region.ToString() = Data(3) OrElse region.SystemName = Data(3) Then myRegion = region : Exit For
			Next
			' If no region matches, the command logs an error and stops before any connection is
			' made.
			If myRegion Is Nothing Then LogMessage(">>> ERROR in " & gCommandName & ": Could not determine RegionEndpoint!", LogMessageEnum.eError, True) : Exit Sub

			LogMessage(" • connecting...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			Using myManager As New ArchiveTransferManager(Data(4), Data(5), myRegion)

			LogMessage(" • deleting [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			myManager.DeleteArchive(Data(2), Data(1))
			LogMessage(" • delete complete", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			End Using

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try

	End Sub

#End Region

End Module
