' Splits chosen pages of a PDF into separate one-page PDF files with GdPicture, each named from
' the output path plus an underscore and the page number. The page field Data(3) is normalised
' first and then selects one of three branches: a comma list, every page, or a single page. Each
' branch clones a page from the loaded source into a fresh document, saves it, then closes and
' disposes it.
Imports System.IO
Imports GdPicture14

Module modPDFExtractPages
    Friend Sub RunPDFExtractPages(Data() As String, orgData() As String)
        ' ##GD_PDF##
        ' =================================================================================================================
        ' 1 InputFilePath          (string)   : Path to source file
        ' 2 OutputFilePath         (string)   : Path to save the output files, name will be used to append page numbers
        ' 3 Add page numbers       (integer)  : <blank> = 1, 0= all pages, single number = single page, comma separated numbers - multiple pages
        ' =================================================================================================================

        Dim pdfLicense As New LicenseManager
        pdfLicense.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        Dim m_status As GdPictureStatus

        Try
            ' Blank means page 1 and "0" becomes the word "all", which also makes a literal "all"
            ' entry select every page.
            If Data(3) = "" Then Data(3) = "1"
            If Data(3) = "0" Then Data(3) = "all"
            LogMessage("--- Extracting pages [" & Data(3) & "] from PDF file [" & Data(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' Using disposes the source document even when an Exit Sub inside leaves early.
            Using m_PDF As New GdPicturePDF()
                m_status = m_PDF.LoadFromFile(Data(1), False)
                If m_status <> GdPictureStatus.OK Then
                    LogMessage(">>> ERROR in " & gCommandName & ": " & m_status.ToString, LogMessageEnum.eError, True)
                    Exit Sub
                End If

                ' Each non-empty list item is parsed with Int32.Parse, so empty items from "3,,5"
                ' are skipped, padded values like " 5" are accepted, and a non-number throws to
                ' the Catch; the file name uses the parsed value, e.g. output C:\out\doc.pdf with
                ' item "05" gives C:\out\doc_5.pdf.
                If Data(3).Contains(",") Then
                    For p = 0 To Data(3).Split(",").Length - 1
                        If Data(3).Split(",")(p) <> "" Then
                            Dim strOutput As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Data(2)), System.IO.Path.GetFileNameWithoutExtension(Data(2)) & "_" & Int32.Parse(Data(3).Split(",")(p)).ToString & ".pdf")
                            LogMessage(" • extracting page " & Int32.Parse(Data(3).Split(",")(p)).ToString & " to [" & strOutput & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            Dim m_newPDF = New GdPicturePDF()
                            m_newPDF.NewPDF()
                            m_status = m_newPDF.ClonePage(m_PDF, Int32.Parse(Data(3).Split(",")(p)))
                            If m_status = GdPictureStatus.OK Then m_status = m_newPDF.SaveToFile(strOutput)
                            m_newPDF.CloseDocument()
                            m_newPDF.Dispose()
                            If m_status <> GdPictureStatus.OK Then
                                LogMessage(">>> ERROR in " & gCommandName & ": " & m_status.ToString, LogMessageEnum.eError, True)
                                ' The loop stops at the first failed page; files already written
                                ' for earlier items stay on disk and "--- Done" is not logged.
                                Exit Sub
                            End If
                        End If
                    Next
                ElseIf Data(3) = "all" Then
                    Dim pageCount = m_PDF.GetPageCount()
                    ' Page numbers passed to ClonePage run from 1 to the page count.
                    For p = 1 To pageCount
                        Dim strOutput As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Data(2)), System.IO.Path.GetFileNameWithoutExtension(Data(2)) & "_" & p.ToString & ".pdf")
                        LogMessage(" • extracting page " & p.ToString & " to [" & strOutput & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        Dim m_newPDF As New GdPicturePDF()
                        m_newPDF.NewPDF()
                        m_newPDF.ClonePage(m_PDF, p)
                        m_newPDF.SaveToFile(strOutput)
                        m_newPDF.CloseDocument()
                        m_newPDF.Dispose()
                    Next
                Else
                    ' Here the name uses Data(3) exactly as entered, so "05" gives doc_05.pdf,
                    ' unlike the list branch, while Int32.Parse still rejects a non-numeric value.
                    Dim strOutput As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Data(2)), System.IO.Path.GetFileNameWithoutExtension(Data(2)) & "_" & Data(3) & ".pdf")
                    LogMessage(" • extracting page " & Data(3) & " to [" & strOutput & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Dim m_newPDF As New GdPicturePDF()
                    m_newPDF.NewPDF()
                    m_status = m_newPDF.ClonePage(m_PDF, Int32.Parse(Data(3)))
                    If m_status = GdPictureStatus.OK Then m_status = m_newPDF.SaveToFile(strOutput)
                    m_newPDF.CloseDocument()
                    m_newPDF.Dispose()
                    If m_status <> GdPictureStatus.OK Then
                        LogMessage(">>> ERROR in " & gCommandName & ": " & m_status.ToString, LogMessageEnum.eError, True)
                        Exit Sub
                    End If
                End If
            End Using
            LogMessage("--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
End Module
