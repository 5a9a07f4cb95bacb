' Checks whether an Amazon Glacier job has finished and, for an inventory-retrieval job, downloads
' its output to a temp file, parses it as JSON and loads each archive entry into gRecordData as
' one row. Data supplies vault name, job id, region, access key, secret key and a description
' pattern at indexes 1 to 6. CreateRecordSet must run after parsing, because it reads the shared
' myJSON and rebuilds myColumnList, which the row loop then uses to decide which elements to copy.
Option Strict On
Option Explicit On

Imports ExportDll.expFunctions
Imports System.IO
Imports System.Text.RegularExpressions
Imports Amazon.Glacier
Imports Amazon.Glacier.Model
Imports Amazon.Runtime

Module modAwsGlacier
	Private myJSON As nsoftware.IPWorks.Json = Nothing
	Private myColumnList As String = "::"

	Private ROOTPATH As String = "/json/ArchiveList"

	Friend gGlacierType As String = ""


	Friend Function TriggerAwsGlacier(Data() As String) As Boolean

		Dim myTempFile As String = Path.GetTempFileName
		Dim client As AmazonGlacierClient = Nothing

		Try

			gGlacierType = ""

			Dim RegionEndpoint As Amazon.RegionEndpoint = Nothing

			For Each Region In Amazon.RegionEndpoint.EnumerableAllRegions
				' The region argument matches case-insensitively against either the endpoint's
				' display text or its system name, and the first match wins.
				If Region.ToString.ToUpper = Data(3).ToUpper OrElse Region.SystemName.ToUpper = Data(3).ToUpper Then
					RegionEndpoint = Region
					Exit For
				End If
			Next

			If RegionEndpoint Is Nothing Then
				LogMessage(">>> [Trigger " & gTriggerName & "] ERROR: Region Endpoint could not be determined! [" & Data(3) & "]", LogMessageEnum.eError, True)
				' Returning Nothing from a Boolean function yields False, and the Finally block
				' still deletes the temp file.
				Return Nothing
			End If

			client = New AmazonGlacierClient(Data(4), Data(5), RegionEndpoint)

			Dim request As New DescribeJobRequest()
			request.VaultName = Data(1)
			request.JobId = Data(2)
			Dim response As DescribeJobResponse = client.DescribeJob(request)
			' A job that is not yet complete skips all parsing and returns False, leaving
			' gRecordData untouched.
			If response.Completed Then
				gGlacierType = response.Action.ToString
				If response.Action.ToString = "InventoryRetrieval" Then
					Dim request2 As New GetJobOutputRequest()
					request2.JobId = Data(2)
					request2.VaultName = Data(1)

					Using waitTime As Stream = client.GetJobOutput(request2).Body
						Using waitFile As System.IO.Stream = System.IO.File.OpenWrite(myTempFile)
							waitTime.CopyTo(waitFile)
						End Using
					End Using

					myJSON = New nsoftware.IPWorks.Json
					With myJSON
						.InputFile = myTempFile
						.Parse()

						' Even when no columns can be built, the empty table is still posted under
						' the same record data name.
						If Not CreateRecordSet(ROOTPATH) Then
							gSettingsTriggersRuntime.Rows(0)("RecordDataName") = "_AWS_GLACIER_"
							gSettingsTriggersRuntime.Rows(0)("PostRecordData") = True
						Else
							.XPath = ROOTPATH & "[1]"

							For idx As Integer = 1 To .XChildren.Count
								Dim recRow As DataRow = gRecordData.NewRow

								Dim FilterPass As Boolean = True
								' Paths are 1-based, so with idx 2 and i 3 the inner path selects
								' the third field of the second archive.
								.XPath = ROOTPATH & "[1]/[" & idx.ToString & "]"

								For i As Integer = 1 To .XChildren.Count

									.XPath = ROOTPATH & "[1]/[" & idx.ToString & "]/[" & i.ToString & "]"

									If .XElement.ToUpper = "ARCHIVEDESCRIPTION" Then
										' Quotes are trimmed before matching, and a description
										' that fails the pattern drops the whole row.
										If Not Regex.IsMatch(.XText.Trim(Chr(34)), Data(6)) Then
											FilterPass = False
										End If
									End If

									' Only elements present in the first archive have columns, so
									' extra elements are ignored and missing ones leave the cell
									' DBNull.
									If myColumnList.Contains("::" & .XElement & "::") Then
										recRow(.XElement) = .XText.Trim(Chr(34))
									End If
								Next i

								If FilterPass Then gRecordData.Rows.Add(recRow)
							Next idx

							gSettingsTriggersRuntime.Rows(0)("RecordDataName") = "_AWS_GLACIER_"
							gSettingsTriggersRuntime.Rows(0)("PostRecordData") = True
						End If

					End With

				End If

			End If

			Return (response.Completed)

		Catch ex As Exception
			LogMessage(">>> [Trigger " & gTriggerName & "] ERROR: " & ex.Message, LogMessageEnum.eError, True)
		Finally
			If FileExists(myTempFile) Then File.Delete(myTempFile)
			If Not myJSON Is Nothing Then myJSON.Dispose()
			If Not client Is Nothing Then client.Dispose()
		End Try

		Return False
	End Function

	Private Function CreateRecordSet(ByVal myRootPath As String) As Boolean

		Try
			gRecordData = New DataTable
			' Reset before rebuilding so that column names from an earlier call are not carried
			' over.
			myColumnList = "::"

			With myJSON
				.XPath = myRootPath
				If .XChildren.Count > 0 Then
					.XPath = myRootPath & "[1]"
					If .XChildren.Count > 0 Then
						.XPath = myRootPath & "[1]/[1]"
						For i As Integer = 1 To .XChildren.Count
							.XPath = myRootPath & "[1]/[1]/[" & i.ToString & "]"

							' Columns take the first archive's element names, all typed as String.
							gRecordData.Columns.Add(New DataColumn(.XElement, System.Type.GetType("System.String")))
							myColumnList &= .XElement & "::"
						Next
					End If
				End If
			End With

			If gRecordData.Columns.Count = 0 Then Return False

			Return True

		Catch ex As Exception
			LogMessage(">>> ERROR in CreateRecordSet: " & ex.Message, LogMessageEnum.eError, True)
		End Try
		Return False
	End Function

	Friend Sub SetUserVar(ByVal Dummy1 As String, ByVal Dummy2 As String)
		'Not in this Trigger.
	End Sub


End Module
