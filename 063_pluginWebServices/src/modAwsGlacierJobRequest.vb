Imports System.IO
Imports Amazon.Glacier
Imports Amazon.Glacier.Model
Imports Amazon.Glacier.Transfer
Module modAwsGlacierJobRequest

#Region "Command: GLACIER JOB"

	''' <summary>
	''' This is shared with CreateRecordSet. It is set only for inventory loads and is disposed in
	''' the Finally.
	''' </summary>
	Private myJSON As nsoftware.IPWorks.Json = Nothing
	''' <summary>
	''' Holds the column names found by CreateRecordSet, each followed by "::". A lookup of
	''' "::Size::" therefore cannot match a longer name such as "SizeX".
	''' </summary>
	Private myColumnList As String = "::"
	Private ROOTPATH As String = "/json/ArchiveList"

	Friend Sub RunAwsGlacierJobRequest(Data() As String, orgData() As String)

		' A temp file is created on every run and removed in the Finally, whether or not it is
		' used as output.
		Dim myTempFile As String = Path.GetTempFileName()

		Try
			' Command: GLACIER JOB {vault} [TOPIC {ARN-SNS-topic}] [FROM Region@VaultName [API AccessKeyID [SECRET SecretAccessKey]]] [(REQUEST|DOWNLOAD JOBID {ID} [OUTPUT {filename}]|SAVE "{jsonfile}" AS {tablename|datarecordname#tablename} [OVERWRITE [APPEND]]|{variable})] GET {inventory|archive ID}

			' Communication is initiated by amazon after job request, response via SNS, usually done using SQS Queue
			' Output in JSON Format
			'		JSON path to Array = /json/ArchiveList
			'		JSON keys
			'			/json.VaultARN
			' 			/json.InventoryDate
			'			/json.ArchiveList[]
			'				/json.ArchiveID
			'				/json.ArchiveDescription
			'				/json.CreationDate
			'				/json.Size
			'				/json.SHA256TreeHash

			' {vault}					1	The name of the vault
			' TOPIC	{ARN-SNS-topic}		2	Amazon SNS topic ARN where Amazon Glacier sends a notification when the job is completed
			' Region					3	The name of the Amazon Region to connect to Required any API properties are specified, otherwise the default will be used
			' AccessKeyID				4	The access key for your AWS account
			' SecretAccessKey			5	The secret access key for your AWS account
			' REQUEST|DOWNLOAD|{variable}	6	Start a new job or access the results of a completed job
			'   REQUEST|DOWNLOAD		7	Initiate job request or download output file for completed job
			'   JOBID {ID}				8	The JOBID of the JOB which output is to be downloaded
			'   [OUTPUT {filename}]		9	Location to save output file, will use temp file if not specified
			'	GET inventory | archive {archive id}		10		Reqeust the output to be a vault inventory list or a particular archive within the vault. If [archive id] is not specified, a vault inventory listing is requested.

			' Start a job
			' --> saves JOBID to variable

			LogMessage("-- Requesting inventory from vault [" & Data(1) & "] on Amazon Glacier [" & Data(3) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

			Dim myRegion As Amazon.RegionEndpoint = Nothing
			' With no REQUEST/DOWNLOAD word, the command starts a job. Any other value matches
			' neither Case, so only "-- Done" is logged.
			If Data(7) = "" Then Data(7) = "Request"

			' Get RegionEndpoint
			For Each region As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
				If region.ToString() = Data(3) OrElse region.SystemName = Data(3) Then myRegion = region : Exit For
			Next
			If myRegion Is Nothing Then LogMessage(">>> ERROR in " & gCommandName & ": Could not determine RegionEndpoint!", LogMessageEnum.eError, True) : Exit Sub

			LogMessage(" • connecting...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
			Using myClient As New AmazonGlacierClient(Data(4), Data(5), myRegion)

			Select Case Data(7)
				Case "Request"
					If Data(2) <> "" Then
						LogMessage(" • requesting " & Data(10) & ", SNS Topic ARN: " & Data(2) & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
					Else
						LogMessage(" • requesting " & Data(10) & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
					End If
					If Data(10) = "archive" Then LogMessage(" • ArchiveID: " & Data(11), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

					Dim myJobRequest As New Amazon.Glacier.Model.InitiateJobRequest With {.VaultName = Data(1)}
					Dim myJobParameters As New Amazon.Glacier.Model.JobParameters
					With myJobParameters
						' This produces "inventory-retrieval" or "archive-retrieval". Data(10)
						' must be exactly "inventory" or "archive" to form a Glacier job type.
						.Type = Data(10) & "-retrieval"
						If Data(2) <> "" Then .SNSTopic = Data(2)
						If Data(10) = "archive" Then .ArchiveId = Data(11)
					End With
					myJobRequest.JobParameters = myJobParameters

					Dim myResponse As InitiateJobResponse = myClient.InitiateJob(myJobRequest)
					' The job ID comes back at once. The output is fetched later with DOWNLOAD
					' JOBID, which needs this ID.
					LogMessage(" • request complete, JobID: " & myResponse.JobId, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

					' Save to variable
					Save2Variable(orgData(6), myResponse.JobId)
					LogMessage(" • JobID saved to variable " & orgData(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

				Case "Download"
					LogMessage(" • downloading " & Data(10) & ", Job ID: " & Data(8) & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

					Dim myRequest As New Amazon.Glacier.Model.GetJobOutputRequest()
					myRequest.JobId = Data(8)
					myRequest.VaultName = Data(1)

					Dim myOutputFile As String = Data(9)
					' Without OUTPUT, the job output goes to the temp file, and the Finally
					' deletes it after parsing.
					If myOutputFile = "" Then myOutputFile = myTempFile

					Dim myStart As DateTime = DateTime.Now
					Using webStream As Stream = myClient.GetJobOutput(myRequest).Body
						Using fileStream As Stream = File.Create(myOutputFile)
							webStream.CopyTo(fileStream)
						End Using
					End Using

					Dim myBytes As Long = 0
					' The file size is taken in bits for the throughput figure. Inventory output
					' is not measured.
					If Data(10) <> "inventory" Then myBytes = (New System.IO.FileInfo(myOutputFile)).Length * 8

					If Data(9) <> "" Then
						If myOutputFile <> Data(9) Then _
							_FileCopy(myOutputFile, Data(9), True)

						Dim myThroughput As String = ""
						If Data(10) <> "inventory" Then
							' Compute throughput
							Dim myTimeSpan As TimeSpan = Date.Now.Subtract(myStart)

							' Bits per second are scaled by 1024 per step, and a unit is used only
							' when its whole value is at least 2. Example: 100 MB in 10 s is
							' 838,860,800 bits, or 83,886,080 bps, logged as "80 Mbps". A rate of
							' 1.5 Mbps falls through to "1536 Kbps".
							If Int(myBytes / myTimeSpan.TotalSeconds / 1024 / 1024) > 1 Then
								myThroughput = Int(myBytes / myTimeSpan.TotalSeconds / 1024 / 1024).ToString & " Mbps"
							ElseIf Int(myBytes / myTimeSpan.TotalSeconds / 1024) > 1 Then
								myThroughput = Int(myBytes / myTimeSpan.TotalSeconds / 1024).ToString & " Kbps"
							ElseIf Int(myBytes / myTimeSpan.TotalSeconds) > 1 Then
								myThroughput = Int(myBytes / myTimeSpan.TotalSeconds).ToString & " bps"
							End If
						End If

						LogMessage(" • job saved to [" & Data(9) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
						If Data(10) <> "inventory" AndAlso myThroughput <> "" Then LogMessage(" • throughput: " & myThroughput, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
					End If

					' Output is parsed into a record set only for inventory output with a record
					' set name given.
					If Data(10) = "inventory" AndAlso Data(12) <> "" Then
						myJSON = New nsoftware.IPWorks.Json
						With myJSON
							Rem read the input file
							.InputFile = myOutputFile
							.Parse()

							' Create record set (table) and columns 
							If Not CreateRecordSet(ROOTPATH) Then
								' When no columns are found, the empty table is still posted under
								' the given name.
								gSettingsRuntime.Rows(0)("RecordDataName") = Data(12)
								If Data(13) <> "" Then gSettingsRuntime.Rows(0)("RecordDataTableName") = Data(13)
								gSettingsRuntime.Rows(0)("PostRecordData") = True
							Else
								If Data(13) = "" Then
									LogMessage(" • created recordset [" & Data(12) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
								Else
									LogMessage(" • created recordset [" & Data(12) & "#" & Data(13) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
								End If
								LogMessage(" • processing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

								' Loop thru all Archive elements
								.XPath = ROOTPATH & "[1]"
								' Each child of the first ArchiveList element is one archive and
								' becomes one row.
								Dim l As Integer
								For l = 1 To .XChildren.Count
									Dim myRow As DataRow = gRecordData.NewRow
									.XPath = ROOTPATH & "[1]/[" & l.ToString & "]"

									' Loop thru all present colums
									Dim c As Integer
									For c = 1 To .XChildren.Count
										.XPath = ROOTPATH & "[1]/[" & l.ToString & "]/[" & c.ToString & "]"
										' Keys absent from the first archive are skipped, because
										' the columns come only from it. Quotes around JSON string
										' values are stripped, and all values stay strings.
										If myColumnList.Contains("::" & .XElement & "::") Then myRow(.XElement) = .XText.Trim(ControlChars.Quote)
									Next

									gRecordData.Rows.Add(myRow)
								Next

								' Save the data record
								gSettingsRuntime.Rows(0)("RecordDataName") = Data(12)
								If Data(13) <> "" Then gSettingsRuntime.Rows(0)("RecordDataTableName") = Data(13)
								gSettingsRuntime.Rows(0)("PostRecordData") = True

								LogMessage(" • " & gRecordData.Rows.Count.ToString & " records saved to recordset", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
							End If
						End With
					End If

			End Select
			End Using

			LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		Finally
			' This runs on both success and failure, so an unused or parsed temp file never stays
			' behind.
			If FileExists(myTempFile) Then File.Delete(myTempFile)

			If TypeOf myJSON Is nsoftware.IPWorks.Json Then myJSON.Dispose()

		End Try

	End Sub

	''' <summary>
	''' Builds gRecordData afresh with one string column per key of the first archive in the list.
	''' Returns False when the list is missing or empty, or when an error occurs.
	''' </summary>
	Private Function CreateRecordSet(myRootPath As String) As Boolean

		Try
			gRecordData = New DataTable

			myColumnList = "::"
			With myJSON
				' if initial path exists?
				.XPath = myRootPath
				' A missing or empty ArchiveList leaves the table without columns.
				If .XChildren.Count > 0 Then

					' if Download list exists?
					.XPath = myRootPath & "[1]"
					If .XChildren.Count > 0 Then

						' read children of Download List to build columns
						.XPath = myRootPath & "[1]/[1]"
						Dim i As Integer
						For i = 1 To .XChildren.Count
							.XPath = myRootPath & "[1]/[1]/[" & i.ToString & "]"
							gRecordData.Columns.Add(New DataColumn(.XElement, System.Type.GetType("System.String")))
							myColumnList &= .XElement & "::"
						Next
					End If
				End If
			End With

			' Did we find at least 1 column?
			If gRecordData.Columns.Count = 0 Then Return False Else Return True

		Catch ex As Exception
			LogMessage(">>> ERROR in CreateRecordSet: " & ex.Message, LogMessageEnum.eError, True)
		End Try

		Return False
	End Function

#End Region

End Module
