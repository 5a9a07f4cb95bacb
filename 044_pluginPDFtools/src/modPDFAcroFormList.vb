' Reads every AcroForm field of the PDF in Data(1) into the shared gRecordData table, one row of
' name and value per field. After the fields are read, it sets PostRecordData and the record data
' names from Data(2) and Data(3) in gSettingsRuntime. The SDK key is registered before any PDF
' object is created. Any failure is logged rather than rethrown.
Imports GdPicture14
Imports pluginPDFtools.modCommon.LogMessageEnum

Module modPDFAcroFormList
    Friend Sub RunPDFAcroFormList(Data() As String, orgData() As String)
        '--- List all PDF formfields
        Dim objLicenseManager As New LicenseManager

        '--- Register the SDK with the license key
        objLicenseManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        If Data(4) = "" Then Data(4) = "1"

        Try
            LogMessage("--- Reading form-fields from PDF file [" & Data(1) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            '--- Create a table for the data
            gRecordData = New DataTable
            ' The table is replaced on each call, so rows from an earlier command do not carry
            ' over. A file with no fields leaves the table with its two columns and zero rows.
            gRecordData.Columns.Add(New DataColumn("fldFieldName", Type.GetType("System.String")))
            gRecordData.Columns.Add(New DataColumn("fldFieldValue", Type.GetType("System.String")))

            '--- Load from file
            Using objGdPicturePDF As New GdPicturePDF
                Dim loadStatus As GdPictureStatus = objGdPicturePDF.LoadFromFile(Data(1), False)
                If loadStatus <> GdPictureStatus.OK Then Throw New Exception("Unable to load PDF file [" & Data(1) & "]: " & loadStatus.ToString)

                For i = 0 To objGdPicturePDF.GetFormFieldsCount - 1
                    Dim rowData As DataRow
                    rowData = gRecordData.NewRow()

                    ' Fields are addressed by index only to fetch their id, and the title and
                    ' value are then read by that id.
                    rowData("fldFieldName") = objGdPicturePDF.GetFormFieldTitle(objGdPicturePDF.GetFormFieldId(i))
                    rowData("fldFieldValue") = objGdPicturePDF.GetFormFieldValue(objGdPicturePDF.GetFormFieldId(i)).ToString

                    gRecordData.Rows.Add(rowData)
                Next i

                ' close the PDF document
                objGdPicturePDF.CloseDocument()
            End Using

            ' Reached only when loading and reading succeed, so a failed run logs its error
            ' without setting these entries.
            gSettingsRuntime.Rows(0).Item("PostRecordData") = True
            gSettingsRuntime.Rows(0).Item("RecordDataName") = Data(2)
            gSettingsRuntime.Rows(0).Item("RecordDataTableName") = Data(3)

            LogMessage(" • " & gRecordData.Rows.Count.ToString & " form-fields read from file", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            LogMessage("--- Done", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
        End Try
    End Sub

End Module
