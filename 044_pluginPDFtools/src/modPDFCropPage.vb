' Crops one PDF page into a new PDF. The inputs come from the Data array: source path at 1, output
' path at 2, page number at 3, crop option at 4, output mode at 5, page box name at 6 and custom
' coordinates at 7 to 10. The page is cloned into a fresh document, the chosen box is read from
' it, and a crop box is set on it, either from a fixed fraction or from the custom values. In
' "crop" mode that document is saved as is. In "bitmap" mode its page is rendered at 300 DPI and
' drawn onto a new page sized to the crop. Exceptions inside the Try are logged, not raised, and
' Finally releases GdPicture images on every exit from it.
Imports GdPicture14

Module modPDFCropPage
''' <summary>
''' Created once with the module and disposed in the Finally block at the end of each crop run.
''' </summary>
Private gdpTools As New GdPictureImaging

    Friend Sub RunPDFCropPage(Data() As String, orgData() As String)
        Dim ctrlLic As New LicenseManager
        Dim x As Single, y As Single
        Dim pageWidth As Single = 0, pageHeight As Single = 0, pageLeft As Single = 0, pageTop As Single = 0
        Dim imgID As Integer = 0

        ' Registration sits outside the Try, so an exception here leaves the method unlogged and
        ' skips the Finally cleanup.
        ctrlLic.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        Try
            LogMessage("--- Cropping PDF page ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            ' check parameter values
            If Data(5) = "" Then Data(5) = "bitmap" ' default value is bitmap
            If Data(6) = "" Then Data(6) = "MediaBox" ' default value is MediaBox

            ' remove any non-numeric character on dimensional parameters and reformat number according to current local format
            Data(7) = System.Text.RegularExpressions.Regex.Replace(Data(7), "[^0-9]", Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)
            Data(8) = System.Text.RegularExpressions.Regex.Replace(Data(8), "[^0-9]", Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)
            Data(9) = System.Text.RegularExpressions.Regex.Replace(Data(9), "[^0-9]", Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)
            Data(10) = System.Text.RegularExpressions.Regex.Replace(Data(10), "[^0-9]", Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)

            LogMessage(" • input file: [" & Data(1) & "] page: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LogMessage(" • crop option: " & Data(4), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LogMessage(" • output option: " & Data(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LogMessage(" • pagebox: " & Data(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            ' get box value
            Dim pageBox As PdfPageBox = Nothing
            ' An unrecognised box name matches no case, so pageBox keeps the zero value from
            ' Nothing and GetPageBox is called with it.
            Select Case Data(6)
                Case "ArtBox"
                    pageBox = PdfPageBox.PdfPageBoxArtBox
                Case "BleedBox"
                    pageBox = PdfPageBox.PdfPageBoxBleedBox
                Case "CropBox"
                    pageBox = PdfPageBox.PdfPageBoxCropBox
                Case "MediaBox"
                    pageBox = PdfPageBox.PdfPageBoxMediaBox
                Case "TrimBox"
                    pageBox = PdfPageBox.PdfPageBoxTrimBox
            End Select

            LogMessage(" • processing ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            Using pdfImage As New GdPicturePDF

                ' get page dimensions
                With pdfImage
                    ' A failed load throws with the library status text, so the Catch logs it and
                    ' no output file is written.
                    If .LoadFromFile(Data(1), False) <> GdPictureStatus.OK Then
                        Throw New Exception(.GetStat().ToString())
                    End If
                    .SetMeasurementUnit(PdfMeasurementUnit.PdfMeasurementUnitPoint)

                    ' The chosen page is cloned into a new one-page document, hence page 1 is
                    ' selected. The box is read into pageLeft, pageTop, pageWidth and pageHeight
                    ' in that order. A non-numeric page number makes Integer.Parse throw into the
                    ' Catch.
                    Using oImageResult As New GdPicturePDF
                        With oImageResult
                            ' create a new empty document
                            .NewPDF()
                            ' copy the page from the initial document to the new one
                            .ClonePage(pdfImage, Integer.Parse(Data(3)))
                            ' set the active page
                            .SelectPage(1)
                            ' get dimension of page box
                            .GetPageBox(pageBox, pageLeft, pageTop, pageWidth, pageHeight)

                            ' set creator information
                            .SetCreator(gInfo.Company & " - " & gInfo.LicenseHive & " [" & gCommandName & "]")

                            ' set the page box
                            Select Case Data(4)
                                ' Every case sets the crop box from four values in the order the
                                ' Custom log names them: left, top, right, bottom.
                                Case "Custom"
                                    LogMessage(" • left=" & Data(7) & ", top=" & Data(8) & ", right=" & Data(9) & ", bottom=" & Data(10), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, Convert.ToSingle(Data(7)), Convert.ToSingle(Data(8)), Convert.ToSingle(Data(9)), Convert.ToSingle(Data(10)))
                                ' Left cases keep the box origin and set the third value to a
                                ' fraction of pageWidth: with pageWidth 612, Left 25% gives 153
                                ' and Left 75% gives 459.
                                Case "Left 25%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageLeft, pageTop, pageWidth / 4, pageHeight)
                                Case "Left 50%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageLeft, pageTop, pageWidth / 2, pageHeight)
                                Case "Left 75%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageLeft, pageTop, pageWidth / 4 * 3, pageHeight)
                                ' Right cases move the first value instead: with pageWidth 612,
                                ' Right 25% starts at 459, Right 50% at 306 and Right 75% at 153,
                                ' all ending at pageWidth.
                                Case "Right 25%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageWidth / 4 * 3, pageTop, pageWidth, pageHeight)
                                Case "Right 50%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageWidth / 2, pageTop, pageWidth, pageHeight)
                                Case "Right 75%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageWidth / 4, pageTop, pageWidth, pageHeight)
                                ' Top cases change only the fourth value, as a fraction of
                                ' pageTop: with pageTop 792, Top 25% gives 594, Top 50% 396 and
                                ' Top 75% 198.
                                Case "Top 25%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageLeft, pageTop, pageWidth, pageTop / 4 * 3)
                                Case "Top 50%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageLeft, pageTop, pageWidth, pageTop / 2)
                                Case "Top 75%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageLeft, pageTop, pageWidth, pageTop / 4)
                                ' Bottom cases change only the second value: with pageTop 792,
                                ' Bottom 25% gives 198, Bottom 50% 396 and Bottom 75% 594.
                                Case "Bottom 25%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageLeft, pageTop / 4, pageWidth, pageHeight)
                                Case "Bottom 50%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageLeft, pageTop / 2, pageWidth, pageHeight)
                                Case "Bottom 75%"
                                    .SetPageBox(PdfPageBox.PdfPageBoxCropBox, pageLeft, pageTop / 4 * 3, pageWidth, pageHeight)
                                ' Exit Sub still disposes both Using objects and runs Finally, but
                                ' the saved and Done messages are never logged.
                                Case Else
                                    LogMessage(">>> WARNING: no valid split option selected!", LogMessageEnum.eWarning, True)
                                    .CloseDocument()
                                    Exit Sub
                            End Select

                            ' split the PDF page
                            Select Case Data(5)
                                ' A failed save is only logged, not thrown, so the saved and Done
                                ' messages below still appear.
                                Case "crop"
                                    If .SaveToFile(Data(2), True) <> GdPictureStatus.OK Then
                                        LogMessage(">>> ERROR in " & gCommandName & ": " & .GetStat().ToString(), LogMessageEnum.eError, True)
                                    End If
                                Case "bitmap"
                                    ' The returned image is freed by ReleaseAllGdPictureImages in
                                    ' Finally, not here.
                                    imgID = oImageResult.RenderPageToGdPictureImage(300, False)

                                    Using gdPPDF As New GdPicturePDF
                                        With gdPPDF
                                            .NewPDF()
                                            .SetCreator(gInfo.Company & " - " & gInfo.LicenseHive & " [" & gCommandName & "]")

                                            ' determine needed size of page to host the image
                                            Select Case Data(4)
                                                ' Sizes mirror the crop labels. Custom gives right
                                                ' minus left by top minus bottom, so 100, 700, 400,
                                                ' 200 yields 300 by 500. Left 50% with pageWidth 612
                                                ' and pageTop 792 yields 306 by 792. Every label
                                                ' that passes the crop Select has a case here, so x
                                                ' and y are always set.
                                                Case "Custom"
                                                    x = Convert.ToSingle(Data(9)) - Convert.ToSingle(Data(7))
                                                    y = Convert.ToSingle(Data(8)) - Convert.ToSingle(Data(10))
                                                Case "Left 25%", "Right 25%"
                                                    x = pageWidth / 4
                                                    y = pageTop
                                                Case "Left 50%", "Right 50%"
                                                    x = pageWidth / 2
                                                    y = pageTop
                                                Case "Left 75%", "Right 75%"
                                                    x = pageWidth / 4 * 3
                                                    y = pageTop
                                                Case "Top 25%", "Bottom 25%"
                                                    x = pageWidth
                                                    y = pageTop / 4
                                                Case "Top 50%", "Bottom 50%"
                                                    x = pageWidth
                                                    y = pageTop / 2
                                                Case "Top 75%", "Bottom 75%"
                                                    x = pageWidth
                                                    y = pageTop / 4 * 3
                                                Case Else
                                                    ' should not happen!
                                            End Select

                                            ' create page dimension with good dimension
                                            .NewPage(x, y)
                                            ' set the active page
                                            .SelectPage(1)
                                            ' add the initial bitmap as a vector
                                            Dim imgResID As String = .AddImageFromGdPictureImage(imgID, False, False)
                                            ' draw bitmap in the graphic layer
                                            .DrawImage(imgResID, 0, 0, x, y)

                                            ' save the new PDF file
                                            If .SaveToFile(Data(2), True) <> GdPictureStatus.OK Then
                                                LogMessage(">>> ERROR in " & gCommandName & ": " & .GetStat().ToString(), LogMessageEnum.eError, True)
                                            End If

                                            ' Each document is closed explicitly before its Using
                                            ' block disposes it: this one first, then the cloned
                                            ' page, then the source.
                                            .CloseDocument()
                                        End With
                                    End Using
                                ' An unknown output mode leaves no output file; as with the crop
                                ' check, Finally still runs.
                                Case Else
                                    LogMessage(">>> WARNING: no valid output option selected!", LogMessageEnum.eWarning, True)
                                    .CloseDocument()
                                    Exit Sub
                            End Select

                            .CloseDocument()
                        End With
                    End Using
                    .CloseDocument()
                End With
            End Using

            LogMessage(" • output saved to [" & Data(2) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Runs on success, on error and on each Exit Sub inside the Try, releasing all
            ' GdPicture images, including the rendered bitmap.
            GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
            gdpTools.Dispose()
        End Try
    End Sub

End Module
