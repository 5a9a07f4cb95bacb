Imports Amazon.Glacier
Imports Amazon.Glacier.Model
Imports Amazon.Glacier.Transfer
Module modAwsGlacierDeleteVault

#Region "Command: GLACIER DELETE VAULT"

	''' <summary>
	''' Fields used here: Data(1) is the region, Data(2) and Data(3) the credentials, and Data(4)
	''' the vault name. Errors are logged, not rethrown.
	''' </summary>
	Friend Sub RunAwsGlacierDeleteVault(Data() As String, orgData() As String)

		Try
			' Command: GLACIER DELETE VAULT {VaultName} [FROM Region [API AccessKeyID [SECRET SecretAccessKey]]]
			'   {VaultName}				1	The name of the vault to be deleted
			'   Region					2	The name of the Amazon Region to connect to
			'									Required any API properties are specified, otherwise the default will be used
			'   AccessKeyID				3	The access key for your AWS account
			'   SecretAccessKey			4	The secret access key for your AWS account

			LogMessage("-- Deleting vault [" & Data(4) & "] on Amazon Glacier [" & Data(1) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			' Get RegionEndpoint
			Dim myRegion As Amazon.RegionEndpoint = Nothing
			For Each region As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
				' A region is selected only by an exact match on the endpoint's ToString() text or system name.
				If region.ToString() = Data(1) OrElse region.SystemName = Data(1) Then myRegion = region : Exit For
			Next
			If myRegion Is Nothing Then LogMessage(">>> ERROR in " & gCommandName & ": Could not determine RegionEndpoint!", LogMessageEnum.eError, True) : Exit Sub

			LogMessage(" • connecting...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			Using myManager As New ArchiveTransferManager(Data(2), Data(3), myRegion)

			LogMessage(" • deleting vault [" & Data(4) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			' Glacier refuses to delete a vault that still holds archives. That failure surfaces
			' through the Catch below.
			myManager.DeleteVault(Data(4))
			LogMessage(" • vault deleted", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			End Using

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try

	End Sub

#End Region

End Module
