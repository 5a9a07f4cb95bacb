' Stamps the text in Data(3) on every page of the PDF in Data(1) and saves it to Data(2). The font
' name, size, diagonal flag and semi-transparent flag come from Data(7), Data(6), Data(4) and
' Data(5). Each flag counts as set only when it is exactly "1". Measurement is switched to
' centimetres before the page size is read, so the size and all drawing coordinates share that
' unit.
Imports GdPicture14
Imports pluginPDFtools.modCommon.LogMessageEnum

Module modPDFAddWatermarkText
    Friend Sub RunPDFAddWatermarkText(Data() As String, orgData() As String)
        '--- Add the watermark text by modifying the page content
        Dim objLicenseManager As New LicenseManager

        '--- Register the SDK with the license key
        objLicenseManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        Try
            LogMessage("--- Adding watermark text [" & Data(3) & "] to PDF file [" & Data(1) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' An empty or non-numeric size keeps the default of 100.
            Dim FontSize As Integer = 100
            If IsNumeric(Data(6)) Then FontSize = Integer.Parse(Data(6))

            Dim RotateDeg As Integer = 0
            ' Diagonal text is drawn at 320 degrees, and otherwise it stays horizontal.
            If Data(4) = "1" Then RotateDeg = 320

            LogMessage(" • font name set to " & Data(7), eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • font size set to " & Data(6), eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            LogMessage(" • diagonally set to " & CBool(Data(4)).ToString, eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • semi transparent set to " & CBool(Data(5)).ToString, eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            LogMessage(" • adding watermark...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            '--- Set the watermark on the source file
            Using objGdPicturePDF As New GdPicturePDF
                If objGdPicturePDF.LoadFromFile(Data(1), False) <> GdPictureStatus.OK Then Throw New Exception("Unable to load PDF file [" & Data(1) & "]: " & objGdPicturePDF.GetStat.ToString)

                objGdPicturePDF.SetMeasurementUnit(PdfMeasurementUnit.PdfMeasurementUnitCentimeter)
                ' Read once from the page selected after loading and reused for every page, so
                ' pages of another size get the same placement.
                Dim w As Single = objGdPicturePDF.GetPageWidth
                Dim h As Single = objGdPicturePDF.GetPageHeight

                Dim PDFFont As String = objGdPicturePDF.AddTrueTypeFont(Data(7), True, False, False)

                For I = 1 To objGdPicturePDF.GetPageCount
                    objGdPicturePDF.SelectPage(I)
                    objGdPicturePDF.SetTextSize(FontSize) '--> font size for watermark
                    objGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginTopLeft)
                    ' The graphics state is saved and the fill alpha changed only in
                    ' semi-transparent mode.
                    If Data(5) = "1" Then
                        objGdPicturePDF.SaveGraphicsState()
                        '--- Set the transparency of the document
                        objGdPicturePDF.SetBlendMode(PdfBlendMode.PdfBlendModeNormal)
                        objGdPicturePDF.SetFillAlpha(100)
                    End If
                    If Data(4) = "1" Then
                        ' Diagonal mode anchors the text at the left edge, one text height below
                        ' the top, and rotates it from there.
                        objGdPicturePDF.DrawRotatedText(PDFFont, 0.0!, objGdPicturePDF.GetTextHeight(PDFFont, FontSize), Data(3), RotateDeg)
                    Else
                        ' Centred mode: on a 21 by 29.7 cm page with text 10 cm wide and 2 cm
                        ' high, x = 10.5 - 5 = 5.5 and y = 14.85 - 1 = 13.85, measured from the
                        ' top-left origin.
                        objGdPicturePDF.DrawRotatedText(PDFFont, w / 2 - objGdPicturePDF.GetTextWidth(PDFFont, FontSize, Data(3)) / 2, h / 2 - objGdPicturePDF.GetTextHeight(PDFFont, FontSize) / 2, Data(3), RotateDeg)
                    End If
                Next

                '--- Save the watermark file as the destination file
                objGdPicturePDF.SaveToFile(Data(2))
            End Using

            LogMessage(" • watermark text added to PDF file [" & Data(2) & "]", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            LogMessage("--- Done", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
        End Try

    End Sub

End Module
