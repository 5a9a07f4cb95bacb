Imports GdPicture14
Imports pluginPDFtools.modCommon.LogMessageEnum

Module modPDFAddWatermarkImage
    Friend Sub RunPDFAddWatermarkImage(Data() As String, orgData() As String)
        '--- Add a watermark image from file
        Dim objLicenseManager As New LicenseManager

        '--- Register the SDK with the license key
        objLicenseManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        Try
            LogMessage("--- Adding watermark image [" & Data(3) & "] to PDF file [" & Data(1) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            LogMessage(" • adding watermark...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            Dim objGdPictureImaging As New GdPictureImaging
            ' The image is loaded before the PDF so a missing image file fails before the document
            ' is opened.
            Dim imageID As Integer = objGdPictureImaging.CreateGdPictureImageFromFile(Data(3))

            Using objGdPicturePDF As New GdPicturePDF
                If objGdPicturePDF.LoadFromFile(Data(1), False) <> GdPictureStatus.OK Then Throw New Exception("Unable to load PDF file [" & Data(1) & "]: " & objGdPicturePDF.GetStat.ToString)

                '--- Set the units used for measurement to cm
                objGdPicturePDF.SetMeasurementUnit(PdfMeasurementUnit.PdfMeasurementUnitCentimeter)

                ' The size is read once, in cm as the drawing below, and applied to every page, so
                ' pages of a different size get the same placement.
                Dim w As Single = objGdPicturePDF.GetPageWidth
                Dim h As Single = objGdPicturePDF.GetPageHeight

                '--- And the origin to bottom left corner of the paper
                objGdPicturePDF.SetOrigin(PdfOrigin.PdfOriginBottomLeft)

                ' The image is added to the document once and drawn by reference on each page.
                Dim waterMarkImage As String = objGdPicturePDF.AddImageFromGdPictureImage(imageID, False, False)
                For I = 1 To objGdPicturePDF.GetPageCount
                    objGdPicturePDF.SelectPage(I)

                    objGdPicturePDF.SaveGraphicsState()

                    '--- Set the transparency of the document
                    objGdPicturePDF.SetBlendMode(PdfBlendMode.PdfBlendModeNormal)
                    objGdPicturePDF.SetFillAlpha(100)

                    ' Draws into the middle third of the page: with w = 21, x runs from 7 to 14
                    ' and the width is 7.
                    objGdPicturePDF.DrawImage(waterMarkImage, w / 3, h / 3, w / 3, h / 3)
                Next I

                ' The image handle is released after the last page is drawn and before saving.
                objGdPictureImaging.ReleaseGdPictureImage(imageID)

                objGdPicturePDF.SaveToFile(Data(2))
            End Using

            LogMessage(" • imagefile [" & Data(3) & "] added as watermark to [" & Data(2) & "]", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            LogMessage("--- Done", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
        End Try
    End Sub

End Module
