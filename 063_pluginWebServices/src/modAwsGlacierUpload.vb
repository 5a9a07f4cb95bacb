Imports System.IO
Imports Amazon.Glacier
Imports Amazon.Glacier.Model
Imports Amazon.Glacier.Transfer
Module modAwsGlacierUpload

#Region "Command: GLACIER UPLOAD"

	''' <summary>
	''' Data(1) is the file, Data(2) the vault, Data(3) the region, and Data(4) and Data(5) the
	''' credentials. The archive description is the file name, not a separate field.
	''' </summary>
	Friend Sub RunAwsGlacierUpload(Data() As String, orgData() As String)

		Try
			' Command: GLACIER UPLOAD {filename} TO {vault} [DESCRIPTION {description}] [INTO Region [API AccessKeyID [SECRET SecretAccessKey]]]
			'   {filename}				1	The full path of the file to archive
			'   {vault}					2	The name of the vault to upload the file to
			'   {description}			3	Optional description of the archive to be uploaded
			'   Region					4	The name of the Amazon Region to connect to
			'									Required any API properties are specified, otherwise the default will be used
			'   AccessKeyID				5	The access key for your AWS account
			'   SecretAccessKey			6	The secret access key for your AWS account

			LogMessage("-- Uploading [" & Data(1) & "] to Amazon Glacier [" & Data(2) & "@" & Data(3) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			' Get RegionEndpoint
			Dim myRegion As Amazon.RegionEndpoint = Nothing
			For Each region As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
				' A region is selected by an exact match on the endpoint's ToString() text or its system name (e.g. us-east-1).
				If region.ToString() = Data(3) OrElse region.SystemName = Data(3) Then myRegion = region : Exit For
			Next
			If myRegion Is Nothing Then LogMessage(">>> ERROR in " & gCommandName & ": Could not determine RegionEndpoint!", LogMessageEnum.eError, True) : Exit Sub

			LogMessage(" • connecting...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			Using myManager As New ArchiveTransferManager(Data(4), Data(5), myRegion)

			' The size is taken in bits because throughput is reported in bits per second.
			Dim myBytes As Long = (New System.IO.FileInfo(Data(1))).Length * 8

			Dim mySize As String = (New System.IO.FileInfo(Data(1))).Length.ToString & " Bytes"
			' Units step by 1024 and apply only above one whole unit. For example, 3,758,096,384
			' bytes logs "3 GB (3758096384)", while exactly 1024 bytes stays "1024 Bytes".
			If (New System.IO.FileInfo(Data(1))).Length / 1024 / 1024 / 1024 > 1 Then
				mySize = Int((New System.IO.FileInfo(Data(1))).Length / 1024 / 1024 / 1024).ToString & " GB" & " (" & (New System.IO.FileInfo(Data(1))).Length.ToString & ")"
			ElseIf (New System.IO.FileInfo(Data(1))).Length / 1024 / 1024 > 1 Then
				mySize = Int((New System.IO.FileInfo(Data(1))).Length / 1024 / 1024).ToString & " MB" & " (" & (New System.IO.FileInfo(Data(1))).Length.ToString & ")"
			ElseIf (New System.IO.FileInfo(Data(1))).Length / 1024 > 1 Then
				mySize = Int((New System.IO.FileInfo(Data(1))).Length / 1024).ToString & " KB" & " (" & (New System.IO.FileInfo(Data(1))).Length.ToString & ")"
			End If

			LogMessage(" • uploading, size is " & mySize & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			Dim myStart As DateTime = DateTime.Now

			' This blocks until the whole file is uploaded, so the measured time span covers the
			' full transfer.
			Dim myArchiveId As String = myManager.Upload(Data(2),
																Path.GetFileName(Data(1)),
																Data(1)).ArchiveId

			' Compute throughput
			Dim myTimeSpan As TimeSpan = Date.Now.Subtract(myStart)

			Dim myThroughput As String = ""
			' The unit is picked on the truncated value but printed rounded to two decimals. Below
			' 2 bps nothing is logged.
			If Int(myBytes / myTimeSpan.TotalSeconds / 1024 / 1024) > 1 Then
				myThroughput = Math.Round(myBytes / myTimeSpan.TotalSeconds / 1024 / 1024, 2, MidpointRounding.AwayFromZero).ToString & " Mbps"
			ElseIf Int(myBytes / myTimeSpan.TotalSeconds / 1024) > 1 Then
				myThroughput = Math.Round(myBytes / myTimeSpan.TotalSeconds / 1024, 2, MidpointRounding.AwayFromZero).ToString & " Kbps"
			ElseIf Int(myBytes / myTimeSpan.TotalSeconds) > 1 Then
				myThroughput = Math.Round(myBytes / myTimeSpan.TotalSeconds, 2, MidpointRounding.AwayFromZero).ToString & " bps"
			End If

			LogMessage(" • upload complete, ArchiveID: " & myArchiveId, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			If myThroughput <> "" Then LogMessage(" • throughput: " & myThroughput, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			' The archive ID is saved because it is needed later to download or delete this
			' archive.
			Save2Variable(orgData(6), myArchiveId)
			LogMessage(" • ArchiveID saved to variable " & orgData(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			End Using

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try

	End Sub

#End Region

End Module
