' Splits a PDF into consecutive page ranges of Data(3) pages each, defaulting to 1, and writes
' each range to its own file. The bounds and file names for all ranges are built into a
' SplitFileInfo array, which a single SplitFile call then processes. Exceptions are logged and the
' document is aborted. The license is assigned before the Try, so a failure there is not handled
' here.
Imports System.IO
Imports PDFTech

Module modPDFSplitPages

    Friend Sub RunPDFSplitPages(Data() As String, orgData() As String)
        Dim pdfDoc As PDFOperation = Nothing
        Dim myPages As SplitFileInfo() = Nothing

        PDFTech.PDFDocument.License = ReadSerial("PDFTechLib")

        Try
            LogMessage("--- Splitting PDF file [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            ' default for page count is 1
            If Data(3) = "" Then Data(3) = "1"

            LogMessage(" • number of pages per PDF: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            pdfDoc = New PDFOperation(Data(1), "")

            If pdfDoc.PagesCount = 1 Then
                LogMessage(" • document contains 1 page", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            Else
                LogMessage(" • document contains " & pdfDoc.PagesCount.ToString() & " pages", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            End If

            ' ancora pagine da separare
            myPages = Nothing

            ' The file count is integer division plus one for any remainder. Ten pages at 3 per
            ' file gives nbpage 3 and lastpage 1, then 4 ranges: 1-3, 4-6, 7-9 and 10. A size of 0
            ' throws DivideByZeroException into the Catch.
            Dim maxpage As Integer = Integer.Parse(Data(3))
            Dim nbpage As Integer = pdfDoc.PagesCount \ maxpage
            Dim lastpage As Integer = pdfDoc.PagesCount - nbpage * maxpage
            Dim iOutput As Integer = 0

            If lastpage <> 0 Then
                nbpage += 1
            End If

            ReDim myPages(nbpage - 1)
            For i As Integer = 0 To myPages.Length - 1
                Dim b As Integer = i * maxpage + 1
                Dim e As Integer = b + maxpage - 1
                ' For the short last range the start still works out to i * maxpage + 1; only the
                ' end shrinks to lastpage pages.
                If lastpage <> 0 AndAlso i = myPages.Length - 1 Then
                    b = (i - 1) * maxpage + maxpage + 1
                    e = b + lastpage - 1
                End If
                myPages(i) = New PDFTech.SplitFileInfo
                myPages(i).beginPageNumber = b
                myPages(i).endPageNumber = e
                ' Files are named from Data(2), or from Data(1)'s folder and name when Data(2) is
                ' empty. A single-page range is named by its one page number.
                Dim strBase As String = If(Data(2) <> "", Data(2), Data(1))
                Dim strRange As String = myPages(i).beginPageNumber.ToString()
                If myPages(i).endPageNumber <> myPages(i).beginPageNumber Then strRange &= "-" & myPages(i).endPageNumber.ToString()
                ' With base out\doc.pdf this yields out\doc_1-3.pdf through out\doc_10.pdf.
                myPages(i).fileName = Path.Combine(Path.GetDirectoryName(strBase), Path.GetFileNameWithoutExtension(strBase) & "_" & strRange & ".pdf")
                iOutput += 1
            Next

            LogMessage(" • splitting document...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            pdfDoc.SplitFile(myPages)

            pdfDoc.Close()

            LogMessage(" • " & iOutput.ToString & " documents created", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            ' If the constructor failed, pdfDoc is still Nothing and Abort throws. The empty
            ' handler swallows that and any other Abort error, so only the original error is
            ' logged.
            Try
                pdfDoc.Abort()
            Catch exAbort As Exception
            End Try
        End Try
    End Sub

End Module
