' Adds a bookmark outline to the PDF in Data(1) and saves the result to Data(2). The outline has
' one top-level entry titled Data(3), with one child per page named from Data(4) plus the page
' number, and each child jumps to its page. Load and save failures are raised as exceptions and
' end in the logged error.
Imports GdPicture14
Imports pluginPDFtools.modCommon.LogMessageEnum

Module modPDFAddBookmarks
    Friend Sub RunPDFAddBookmarks(Data() As String, orgData() As String)
        '--- Add bookmarks to file
        Dim objLicenseManager As New LicenseManager

        '--- Register the SDK with the license key
        objLicenseManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        Try
            LogMessage("--- Adding bookmarks to PDF file [" & Data(1) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' Empty title or chapter text falls back to fixed defaults, so no entry is left with a
            ' blank label.
            If Data(3) = "" Then Data(3) = "Bookmarks"
            If Data(4) = "" Then Data(4) = "Page"

            LogMessage(" • using title text [" & Data(3) & "]", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • using chapter text [" & Data(4) & "]", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            Using objGdPicturePDF As New GdPicturePDF
                If objGdPicturePDF.LoadFromFile(Data(1), False) <> GdPictureStatus.OK Then
                    Throw New Exception("Cannot load PDF file [" & Data(1) & "]: " & objGdPicturePDF.GetStat().ToString)
                End If

                Dim intBookMarkId2, intBookMarkId, intActionId As Integer
                ' Parent id 0 makes this the root entry, and its returned id becomes the parent of
                ' each page entry below.
                intBookMarkId = objGdPicturePDF.NewBookmark(0, Data(3))
                For i = 1 To objGdPicturePDF.GetPageCount
                    intActionId = objGdPicturePDF.NewActionGoTo(PdfDestinationType.DestinationTypeXYZ, i, 0.0!, 0.0!, 0.0!, 0.0!, 1.0!)
                    ' Pages are numbered from 1, so a 3-page file gets the children "Page 1",
                    ' "Page 2" and "Page 3" with the default text. Each child is linked to a GoTo
                    ' action for its own page at zoom 1.
                    intBookMarkId2 = objGdPicturePDF.NewBookmark(intBookMarkId, Data(4) & " " & i.ToString)
                    objGdPicturePDF.SetBookmarkAction(intBookMarkId2, intActionId)
                Next i

                If objGdPicturePDF.SaveToFile(Data(2)) <> GdPictureStatus.OK Then
                    Throw New Exception("Cannot save PDF file [" & Data(2) & "]: " & objGdPicturePDF.GetStat().ToString)
                End If
            End Using

            LogMessage("--- Done", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
        End Try
    End Sub

End Module
