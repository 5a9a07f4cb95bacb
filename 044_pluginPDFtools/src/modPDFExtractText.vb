' Extracts text from a range of PDF pages. When Data(8) is "1", it renders each page to a JPEG and
' runs Tesseract OCR on it; otherwise it reads the page's embedded text layer. Both paths load the
' file with GdPicture, apply the optional password from Data(10), normalise the page range, and
' append each page's text plus a line break to one string. That string feeds the summary log. It
' is then stored in a variable and/or written to a file, depending on the flags in Data(4) and
' Data(6). Errors are logged, not rethrown.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.IO
Imports System.Runtime.InteropServices
Imports GdPicture14
Imports pluginPDFtools.modCommon.LogMessageEnum

Module modPDFExtractText

    Friend Sub RunPDFExtractText(Data() As String, orgData() As String)
        Dim _GdLicense As New GdPicture14.LicenseManager()
        ' _GdImaging is shared by the OCR loop to save and release rendered pages, and is disposed
        ' in the outer Finally, so it is freed on every exit, including the early Exit Sub in the
        ' OCR Catch.
        Dim _GdImaging As New GdPicture14.GdPictureImaging()

        'Set GdPicture license
        _GdLicense.RegisterKEY(modCommon.ReadSerial("GdPictureSDK_PDF"))

        Try
            LogMessage("--- Extracting text from PDF file [" & Data(1) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            'Data(1)=Source File
            'Data(2)=Page Start
            'Data(3)=Page End
            'Data(4)=Insert Variable
            'Data(5)=Variable Name
            'Data(6)=Save to File
            'Data(7)=File Name
            'Data(8)=OCR
            'Data(9)=OCR Language

            Dim sTmp1 As String = ""
            Dim sTmp2 As String = ""
            ' Integer.Parse throws FormatException on non-numeric text, which reaches the outer
            ' Catch and is logged; a value of 0 on either side means an open end of the range.
            Dim nStart As Integer = Integer.Parse(Data(2))
            Dim nEnd As Integer = Integer.Parse(Data(3))

            ' The log message is chosen from the raw strings, following the same 0 = first/last
            ' page convention that is applied later, once the page count is known.
            If Data(2) = "0" And Data(3) = "0" Then
                sTmp2 = "extracting all pages..."
            ElseIf Data(2) = "0" Then
                sTmp2 = "extracting first page to page " & Data(3) & "..."
            ElseIf Data(3) = "0" Then
                sTmp2 = "extracting page " & Data(2) & " to last page..."
            Else
                sTmp2 = "extracting page " & Data(2) & " to page " & Data(3) & "..."
            End If

            LogMessage(" • " & sTmp2, eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            If Data(8) = "1" Then
                '### OCR PDF ###

                LogMessage(" • using OCR to extract text (language=" & Data(9) & ")", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                ' GetTempFileName creates an empty temp file and the JPEG path appends ".jpg" to
                ' its name, so two files can exist; both are removed in the Finally below.
                Dim sTempBaseFileName As String = Path.GetTempFileName
                Dim sTempExportFileName As String = sTempBaseFileName & ".jpg"
                Try
                    Dim img_ID As Integer = 0
                    Dim bFirstImage As Boolean = True
                    Using _GdPDF As New GdPicture14.GdPicturePDF
                        With _GdPDF
                            Dim loadStatus As GdPictureStatus = .LoadFromFile(Data(1), False)
                            If loadStatus <> GdPictureStatus.OK Then Throw New IOException("unable to load PDF file [" & Data(1) & "] (" & loadStatus.ToString & ")")

                            ' The password is applied after the file is loaded.
                            If Data(10) <> "" Then
                                LogMessage(" • using password to decrypt PDF", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                .SetPassword(Data(10))
                            End If

                            ' Example: Data(2)="0" and Data(3)="0" on a 12-page file give nStart=1
                            ' and nEnd=12; these adjusted values persist and are reused by the
                            ' page-count log after the If block.
                            If nStart = 0 Then nStart = 1
                            If nEnd = 0 Then nEnd = _GdPDF.GetPageCount

                            For nx = nStart To nEnd
                                LogMessage(" • working on page-" & nx.ToString & " ...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                                ' Pages are selected by 1-based number, matching the loop bounds
                                ' set above.
                                .SelectPage(nx)

                                'render to image (bitmap or vector)
                                img_ID = .RenderPageToGdPictureImage(300, False)

                                ' Every page overwrites the same JPEG at quality 100, so only one
                                ' temp image is on disk at a time.
                                _GdImaging.SaveAsJPEG(img_ID, sTempExportFileName, 100)

                                ' The rendered image is released right after it is saved, so
                                ' GdPicture image memory does not grow with the number of pages.
                                _GdImaging.ReleaseGdPictureImage(img_ID)

                                ' A Tesseract engine is built for each page from the TessData
                                ' folder beside the executable, with Data(9) as the language; the
                                ' engine, the Pix image and the page result are all disposed at
                                ' the end of each iteration.
                                Using _Engine As New Tesseract.TesseractEngine(Application.StartupPath & "\Tools\TessData", Data(9), Tesseract.EngineMode.Default)
                                    Using img = Tesseract.Pix.LoadFromFile(sTempExportFileName)
                                        Using page = _Engine.Process(img)
                                            If bFirstImage = True Then
                                                ' Only the first page's mean confidence is logged;
                                                ' for example, 0.873 * 100 = 87.3, which Int
                                                ' truncates to 87%.
                                                LogMessage(" • confidence-level: " & Int(page.GetMeanConfidence() * 100).ToString & "%", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                                bFirstImage = False
                                            End If

                                            sTmp1 = sTmp1 & page.GetText() & vbNewLine
                                        End Using
                                    End Using
                                End Using
                            Next

                            .CloseDocument()
                        End With
                    End Using
                Catch ex As Exception
                    ' Exit Sub skips the reporting and saving steps, but the inner Finally still
                    ' deletes the temp files and the outer Finally still disposes _GdImaging.
                    LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
                    Exit Sub
                Finally
                    ' Each file is checked separately because the JPEG may never have been written
                    ' if loading failed before the first page.
                    If FileExists(sTempExportFileName) = True Then File.Delete(sTempExportFileName)
                    If FileExists(sTempBaseFileName) = True Then File.Delete(sTempBaseFileName)
                End Try
            Else
                '### NON-OCR PDF ###
                Using _GdPDF As New GdPicture14.GdPicturePDF
                    With _GdPDF
                        Dim loadStatus As GdPictureStatus = .LoadFromFile(Data(1), False)
                        If loadStatus <> GdPictureStatus.OK Then Throw New IOException("unable to load PDF file [" & Data(1) & "] (" & loadStatus.ToString & ")")

                        If Data(10) <> "" Then
                            LogMessage(" • using password to decrypt PDF", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                            .SetPassword(Data(10))
                        End If

                        ' Same range normalisation as in the OCR branch; the adjusted values are
                        ' used again in the page-count log below.
                        If nStart = 0 Then nStart = 1
                        If nEnd = 0 Then nEnd = _GdPDF.GetPageCount

                        For nx = nStart To nEnd
                            .SelectPage(nx)

                            sTmp1 = sTmp1 & .GetPageText & vbNewLine
                        Next

                        .CloseDocument()
                    End With
                End Using
            End If

            ' The no-text warning applies only to the non-OCR path; with OCR, even an empty result
            ' goes through the reporting and saving below.
            If sTmp1.Length = 0 And Data(8) = "0" Then
                LogMessage(">>> WARNING: No text was extracted from the PDF file! Is text in binary (image) form? Try OCR option!", eWarning, True)
            Else
                ' The page count comes from the normalised bounds. Start 3 and end 3 give 1 page,
                ' start 2 and end 6 give 5, and an end before the start (5 to 3 gives -1) falls
                ' through to the no-text warning. Length counts characters, including the added
                ' line breaks.
                If (nEnd - nStart + 1) = 1 Then
                    LogMessage(" • extracted 1 page (" & sTmp1.Length.ToString & " Bytes)", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                ElseIf (nEnd - nStart + 1) > 1 Then
                    LogMessage(" • extracted " & (nEnd - nStart + 1).ToString & " pages (" & sTmp1.Length.ToString & " Bytes)", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    LogMessage(" • no text was extracted from the PDF file!", eWarning, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If

                ' The variable name comes from orgData(5), not Data(5), while the stored text is
                ' the accumulated extraction result.
                If Data(4) = "1" Then
                    'save text to variable
                    modCommon.Save2Variable(orgData(5), sTmp1)
                    LogMessage(" • text saved to variable [" & orgData(5) & "]", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If

                ' WriteAllText creates or overwrites Data(7); if it fails, the outer Catch logs
                ' the error, by which time the variable may already have been set.
                If Data(6) = "1" Then
                    'save to file
                    File.WriteAllText(Data(7), sTmp1)
                    LogMessage(" • text saved to file [" & Data(7) & "]", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            End If

            LogMessage("--- Done", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
        Finally
            _GdImaging.Dispose()
        End Try
    End Sub

End Module
