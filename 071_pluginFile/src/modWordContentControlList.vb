' Reads every content control from a .docx file, opened read-only, into the shared gRecordData
' table. With Data(4) true it builds a single row with one column per control, named by the
' control's title. Otherwise it builds one row per control with Title, Value, Tag and id columns.
' It then sets the PostRecordData flag and the record and table names in gSettingsRuntime so the
' host can pick the data up.
Imports DocumentFormat.OpenXml.Packaging
Imports System.Data

Module modWordContentControlList

	Friend Sub RunWordContentControlList(ByVal Data() As String, ByVal orgData() As String)
		' [0] = WordContentControlList
		' [1] = Filename of word file
		' [2} = title of record data
		' [3] = name of table
		' [4] = 1: one row

		Dim blnInOneRow As Boolean = CBool(Data(4))

		' CBool above runs outside this Try. "1" or "True" gives True, while a non-numeric,
		' non-boolean value throws to the caller.
		Try
			LogMessage("--- Reading content controls fields from docx file [" & Data(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

			Dim myContentControls As New List(Of ContentControlExtensions.ContentControl)

			Using myDoc As WordprocessingDocument = WordprocessingDocument.Open(Data(1), False)
				' ToList reads all controls while the document is still open, before the Using
				' disposes it.
				myContentControls = myDoc.ContentControls.ToList()
			End Using

			' On each successful read a new table replaces any earlier gRecordData.
			gRecordData = New DataTable

			If blnInOneRow = True Then
				Dim myRow As DataRow = gRecordData.NewRow
				For Each myContentControl In myContentControls
					' Two controls with the same title make Columns.Add throw
					' DuplicateNameException. The Catch logs it, and the pickup flags below are
					' then not set.
					gRecordData.Columns.Add(New DataColumn(myContentControl.Title, System.Type.GetType("System.String")))
					' Count - 1 is the column just added, so each value lands under its own title.
					myRow(gRecordData.Columns.Count - 1) = myContentControl.Value
				Next
				gRecordData.Rows.Add(myRow)

			Else
				gRecordData.Columns.Add(New DataColumn("Title", System.Type.GetType("System.String")))
				gRecordData.Columns.Add(New DataColumn("Value", System.Type.GetType("System.String")))
				gRecordData.Columns.Add(New DataColumn("Tag", System.Type.GetType("System.String")))
				gRecordData.Columns.Add(New DataColumn("id", System.Type.GetType("System.String")))

				For Each myContentControl In myContentControls
					Dim myRow As DataRow = gRecordData.NewRow
					myRow("Title") = myContentControl.Title
					myRow("Value") = myContentControl.Value
					myRow("Tag") = myContentControl.Tag
					myRow("id") = myContentControl.Id

					gRecordData.Rows.Add(myRow)
				Next
			End If

			' "pickup" record data
			gSettingsRuntime.Rows(0)("PostRecordData") = True
			' These settings carry the record name Data(2) and table name Data(3) that go with the
			' posted gRecordData.
			gSettingsRuntime.Rows(0)("RecordDataName") = Data(2)
			gSettingsRuntime.Rows(0)("RecordDataTableName") = Data(3)

			LogMessage(" • " & myContentControls.Count.ToString & " contentcontrols read from file", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
			LogMessage("--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

		Catch ex As Exception
			LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
		End Try
	End Sub

End Module
