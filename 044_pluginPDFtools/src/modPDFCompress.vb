' Compresses a PDF with the GdPicture SDK and rewrites its metadata, viewer settings and, if
' asked, its encryption, all driven by one string array read by position. RunPDFCompress registers
' the SDK key, opens the input and unlocks it when a password is supplied. It sets color and
' bitonal compression, then walks every page, re-encoding each image it can extract and optionally
' stripping annotations. Next it strips document-level items per a flag string, sets properties,
' page mode, layout, opening zoom and viewer preferences, and saves plainly or encrypted. In
' overwrite mode the result goes to a temp file that then replaces the input, and old and new
' sizes are logged.
Imports System.IO
Imports GdPicture14
Imports System.Drawing.Drawing2D

Module modPDFCompress

    ''' <summary>
    ''' Data is read by fixed position: 1 input path, 2 output path, 3 overwrite flag, 4 encryption
    ''' level, 6 and 7 color compression and JPEG quality, 8 and 9 bitonal compression and grayscale
    ''' quality, 10 removal flags, 11 encrypt flag, 13 to 19 passwords and permissions, 20 to 23
    ''' properties, 24 to 26 page mode, layout and zoom, 28 viewer flags, 29 open password. Any
    ''' exception, including a missing position, ends in the Catch below as a logged error.
    ''' </summary>
    Friend Sub RunPDFCompress(ByVal Data() As String, ByVal orgData() As String)
        Try
            Dim pdfEncr As PdfEncryption

            Debug.Print("Read the serial number and register the SDK")
            Dim objLicenseManager As New LicenseManager
            Dim myASM As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Using stream As System.IO.Stream = myASM.GetManifestResourceStream("serials.txt")
                Using reader As New StreamReader(stream)
                End Using
            End Using
            ' The key comes from modCommon.ReadSerial by entry name and is registered before any
            ' GdPicturePDF object is created further down.
            objLicenseManager.RegisterKEY(modCommon.ReadSerial("GdPictureSDK_PDF"))

            Dim strInPDFFilePath As String = Data(1)
            Dim strOutPDFFilePath As String = Data(2)
            ' The size is floored to whole kilobytes, so 1,536,000 bytes logs as "1500 kb" and a
            ' 900-byte file logs as "0 kb"; it is taken before anything is written so it can be
            ' compared with the new size at the end.
            Dim strOldPDFFileSize As String = Int(New IO.FileInfo(strInPDFFilePath).Length / 1024).ToString & " kb"

            ' With overwrite on, Data(2) is ignored and output goes to a fresh temp file, which
            ' replaces the input only after a successful save.
            If Data(3) = "1" Then
                'overwrite
                modCommon.LogMessage("--- Compressing PDF file [" & strInPDFFilePath & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                strOutPDFFilePath = IO.Path.GetTempFileName()
            Else
                modCommon.LogMessage("--- Compressing PDF file [" & strInPDFFilePath & "] to [" & Data(2) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            Dim bConvertImages1Bpp As Boolean = False
            Dim imagesScale As Single = 1
            ' Both qualities are parsed up front, so non-numeric text throws here, before the PDF
            ' is opened. Data(9) is scaled by ten: "6" gives a grayscale quality of 60, while
            ' Data(7) is used as given.
            Dim customJpegQuality As Integer = Integer.Parse(Data(7))
            Dim customJpegQualityGrayscale As Integer = Integer.Parse(Data(9)) * 10


            Using pdf As New GdPicturePDF()

                Dim imaging As New GdPictureImaging()
                Dim loadFromFileStatus As GdPictureStatus = pdf.LoadFromFile(strInPDFFilePath, False)
                ' Everything up to CloseDocument runs only on a successful load; otherwise the
                ' library status is logged at the Else below.
                If loadFromFileStatus = GdPictureStatus.OK Then

                    ' An encrypted input needs the password in Data(29); on a wrong or missing
                    ' password Exit Sub leaves the Using block, disposing pdf without writing any
                    ' output.
                    If pdf.IsEncrypted() Then
                        If Not Data(29) = "" Then
                            If Not pdf.SetPassword(Data(29)) = GdPictureStatus.OK Then
                                modCommon.LogMessage(">>> ERROR: Incorrect password!", LogMessageEnum.eError, True)
                                Exit Sub
                            End If
                        Else
                            modCommon.LogMessage(">>> ERROR: Document is password protected!", LogMessageEnum.eError, True)
                            Exit Sub
                        End If
                    End If

                    Debug.Print("Set compression for color images (SetCompressionForColorImage)")
                    modCommon.LogMessage(" • color/grayscale image compression: " & Data(6) & " (" & Data(7) & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Data(6) is matched as exact text; a value matching no case calls no setter,
                    ' so color images keep whatever compression the library already had.
                    Select Case Data(6)
                        Case "None"
                            Debug.Print("For no compression instruction, use the [PdfCompression.None] instruction.")
                            pdf.SetCompressionForColorImage(PdfCompression.None)
                        Case "Zip"
                            Debug.Print("To use the Zip encoder library, use the [PdfCompression.Zip] instruction.")
                            pdf.SetCompressionForColorImage(PdfCompression.Zip)
                        Case "CCITT4" 'only for bitonal images
                            Debug.Print("In the same way, to align on the SetCompressionForBitonalImage method, you can use the [PdfCompression.CCITT4] instruction.")
                            pdf.SetCompressionForColorImage(PdfCompression.CCITT4)
                        Case "JBIG2" 'only for bitonal images
                            Debug.Print("To configure a color and grayscale images to use the JBIG2 compression, use the [PdfCompression.JBIG2] instruction.")
                            pdf.SetCompressionForColorImage(PdfCompression.JBIG2)
                        Case "JPEG"
                            Debug.Print("Use the [PdfCompression.JPEG] instruction to build DCT-Decode color or grayscale images.")
                            pdf.SetCompressionForColorImage(PdfCompression.JPEG)
                        Case "JPEG2000"
                            Debug.Print("To use the JPEG 2000 compression, use the [PdfCompression.JPEG2000] instruction.")
                            pdf.SetCompressionForColorImage(PdfCompression.JPEG2000)
                    End Select

                    modCommon.LogMessage(" • monochrome image compression: " & Data(8) & " (" & Data(9) & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Same mapping as above but applied to bitonal images from Data(8); unmatched
                    ' text again leaves the setting untouched.
                    Select Case Data(8)
                        Case "None"
                            Debug.Print("For no compression instruction, use the [PdfCompression.None] instruction.")
                            pdf.SetCompressionForBitonalImage(PdfCompression.None)
                        Case "Zip"
                            Debug.Print("To use the Zip encoder library, use the [PdfCompression.Zip] instruction.")
                            pdf.SetCompressionForBitonalImage(PdfCompression.Zip)
                        Case "CCITT4" 'only for bitonal images
                            Debug.Print("In the same way, to align on the SetCompressionForBitonalImage method, you can use the [PdfCompression.CCITT4] instruction.")
                            pdf.SetCompressionForBitonalImage(PdfCompression.CCITT4)
                        Case "JBIG2" 'only for bitonal images
                            Debug.Print("To configure a color and grayscale images to use the JBIG2 compression, use the [PdfCompression.JBIG2] instruction.")
                            pdf.SetCompressionForBitonalImage(PdfCompression.JBIG2)
                        Case "JPEG"
                            Debug.Print("Use the [PdfCompression.JPEG] instruction to build DCT-Decode color or grayscale images.")
                            pdf.SetCompressionForBitonalImage(PdfCompression.JPEG)
                        Case "JPEG2000"
                            Debug.Print("To use the JPEG 2000 compression, use the [PdfCompression.JPEG2000] instruction.")
                            pdf.SetCompressionForBitonalImage(PdfCompression.JPEG2000)
                    End Select

                    ' Pages are numbered from 1, and SelectPage must come first because the image,
                    ' annotation and resource calls below act on the selected page.
                    For pageNo As Integer = 1 To pdf.GetPageCount()
                        pdf.SelectPage(pageNo)

                        Dim imageCount = pdf.GetPageImageCount()
                        If imageCount > 0 Then

                            ' The loop index is 0-based; ExtractPageImage receives the 1-based
                            ' number (index + 1), while GetPageImageResName below receives the
                            ' 0-based index itself.
                            For imgIndex As Integer = 0 To imageCount - 1

                                ' Extract the page image
                                Dim imageId As Integer = pdf.ExtractPageImage(imgIndex + 1)

                                ' An id of 0 means nothing was extracted, so that image is skipped
                                ' and left as it is in the page.
                                If imageId <> 0 Then
                                    If bConvertImages1Bpp Then
                                        ' Convert the image to bichromatic (black and white)
                                        imaging.ConvertTo1Bpp(imageId)
                                    End If

                                    ' Bit depth picks the JPEG quality: above 8 (for example
                                    ' 24-bit color) uses Data(7); 8-bit uses the scaled grayscale
                                    ' value only if the image is gray, else Data(7). Below 8, as
                                    ' with 1-bit images, no call is made and the last quality set
                                    ' stays in effect.
                                    Dim bitDepth As Integer = imaging.GetBitDepth(imageId)

                                    If bitDepth > 8 Then
                                        pdf.SetJpegQuality(customJpegQuality)
                                    ElseIf bitDepth = 8 Then
                                        If imaging.IsGrayscale(imageId) Then
                                            ' Set the custom jpeg grayscale image quality
                                            pdf.SetJpegQuality(customJpegQualityGrayscale)
                                        Else
                                            ' Set the custom jpeg color image quality
                                            pdf.SetJpegQuality(customJpegQuality)
                                        End If
                                    End If

                                    ' The resource name links the extracted bitmap back to its
                                    ' slot in the page, so ReplaceImage can put the re-encoded
                                    ' version in the same place.
                                    Dim pageImageResName As String = pdf.GetPageImageResName(imgIndex)
                                    ' Update image
                                    If imagesScale <> 1 Then
                                        imaging.Scale(imageId, 100 / imagesScale, InterpolationMode.HighQualityBicubic)
                                    End If
                                    ' The quality set above is in effect when the image is written
                                    ' back; the imaging handle is then released on every pass so
                                    ' bitmaps don't pile up over many pages.
                                    pdf.ReplaceImage(pageImageResName, imageId, False, True)

                                    ' Release the image
                                    imaging.ReleaseGdPictureImage(imageId)
                                End If
                            Next
                        End If

                        ' Data(10) is a flag string read one character at a time; CBool turns "1"
                        ' into True and "0" into False. Character 2 controls annotations, and
                        ' because annotations belong to pages this check runs inside the page
                        ' loop.
                        If CBool(Data(10).Substring(2, 1)) Then
                            modCommon.LogMessage(" • Remove Annotations", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                            ' Removing from the highest index down keeps the lower indices valid;
                            ' going upward would skip every other annotation as the list shrinks.
                            For annotationIndex As Integer = pdf.GetAnnotationCount() - 1 To 0 Step -1
                                pdf.RemoveAnnotation(annotationIndex)
                            Next

                        End If
                    Next

                    ' Bookmarks, forms, links and signatures are removed once for the whole
                    ' document, from characters 1, 3, 4 and 5 of the same flag string; character 0
                    ' is not read here.
                    If CBool(Data(10).Substring(1, 1)) Then
                        modCommon.LogMessage(" • Remove Bookmarks", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        pdf.RemoveBookmarks()

                    End If

                    If CBool(Data(10).Substring(3, 1)) Then
                        modCommon.LogMessage(" • Remove Forms", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        pdf.RemoveFormFields()

                    End If

                    If CBool(Data(10).Substring(4, 1)) Then
                        modCommon.LogMessage(" • Remove Links", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        pdf.RemovePageLinks()

                    End If

                    If CBool(Data(10).Substring(5, 1)) Then
                        modCommon.LogMessage(" • Remove Signatures", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        ' Signatures are removed in reverse for the same reason as annotations:
                        ' each removal shifts the indices above it.
                        For sigIndex As Integer = pdf.GetSignatureCount() - 1 To 0 Step -1
                            pdf.RemoveSignature(sigIndex)
                        Next
                    End If

                    Debug.Print("Set document properties")
                    ' Empty strings skip the setter, so title, author and subject keep the values
                    ' already in the file.
                    If Not Data(20) = "" Then pdf.SetTitle(Data(20))
                    If Not Data(21) = "" Then pdf.SetAuthor(Data(21))
                    If Not Data(22) = "" Then pdf.SetSubject(Data(22))
                    ' Keywords may arrive with either separator; MASTER_SEP_6 is first normalised
                    ' to MASTER_SEP_9, and each MASTER_SEP_9 then becomes a line break, putting
                    ' one keyword per line. The change is written back into Data(23), so the
                    ' caller's array sees it.
                    If Data(23).Contains(MASTER_SEP_6) Then Data(23) = Replace(Data(23), MASTER_SEP_6, MASTER_SEP_9)
                    If Not Data(23) = "" Then pdf.SetKeywords(Replace(Data(23), MASTER_SEP_9, vbCrLf))
                    ' The creator is always overwritten with a fixed tool string, whatever the
                    ' input said.
                    pdf.SetCreator("Obterel PDF_Compress")

                    Debug.Print("Set the page mode in the open PDF document")
                    ' Data(24) holds the display text of the chosen option; "Default" and any
                    ' unknown text leave the page mode unchanged.
                    Select Case Data(24)
                        Case "Default"
                            'do nothing
                        Case "Page only"
                            pdf.SetViewerPageMode(PdfViewerPageMode.PageOnly)
                        Case "Outlines (bookmarks) visible"
                            pdf.SetViewerPageMode(PdfViewerPageMode.UseOutlines)
                        Case "Thumbnail images visible"
                            pdf.SetViewerPageMode(PdfViewerPageMode.UseThumbs)
                        Case "Optional content group panel visible"
                            pdf.SetViewerPageMode(PdfViewerPageMode.UseOptionalContent)
                        Case "Attachments panel visible"
                            pdf.SetViewerPageMode(PdfViewerPageMode.UseAttachments)
                        Case "Full screen mode"
                            pdf.SetViewerPageMode(PdfViewerPageMode.FullScreen)
                    End Select
                    ' Logging depends only on the text not being "Default", so an unknown value is
                    ' still logged even though nothing was set.
                    If Not Data(24) = "Default" Then modCommon.LogMessage(" • page mode set to " & Data(24), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                    Debug.Print("Set the page layout in the open PDF document")
                    ' Page layout follows the same pattern from Data(25), mapping each option text
                    ' to a viewer layout mode.
                    Select Case Data(25)
                        Case "Default"
                            'do nothing
                        Case "Pages in one column"
                            pdf.SetViewerLayoutMode(PdfViewerLayoutMode.OneColumn)
                        Case "Pages in two columns, with odd numbered pages on the left"
                            pdf.SetViewerLayoutMode(PdfViewerLayoutMode.TwoColumnLeft)
                        Case "Pages in two columns, with odd numbered pages on the right"
                            pdf.SetViewerLayoutMode(PdfViewerLayoutMode.TwoColumnRight)
                        Case "Pages two at a time, with odd numbered pages on the left"
                            pdf.SetViewerLayoutMode(PdfViewerLayoutMode.TwoPageLeft)
                        Case "Pages two at a time, with odd numbered pages on the right"
                            pdf.SetViewerLayoutMode(PdfViewerLayoutMode.TwoPageRight)
                    End Select
                    If Not Data(25) = "Default" Then modCommon.LogMessage(" • page layout set to " & Data(25), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))


                    Debug.Print("Define open action")


                    ' -1 marks that no open action was created; only a matched zoom option
                    ' replaces it with a real action id.
                    Dim actionId As Integer = -1

                    Select Case Data(26)
                        Case "Default"
                            'do nothing
                        Case "25 %"
                            ' Each zoom option builds a GoTo action of type XYZ on page 1 whose
                            ' last argument is the zoom factor, percent divided by 100: "150 %"
                            ' gives 1.5 and "6400 %" gives 64.
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 0.25)
                        Case "50 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 0.5)
                        Case "75 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 0.75)
                        Case "100 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 1)
                        Case "125 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 1.25)
                        Case "150 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 1.5)
                        Case "200 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 2)
                        Case "400 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 4)
                        Case "800 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 8)
                        Case "1600 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 16)
                        Case "2400 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 24)
                        Case "3200 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 32)
                        Case "6400 %"
                            actionId = pdf.NewActionGoTo(PdfDestinationType.XYZ, 1, 0, 0, 0, 0, 64)
                    End Select

                    ' The action only takes effect once it is installed as the document's open
                    ' action; creating it alone changes nothing the viewer uses.
                    If Not actionId = -1 Then pdf.SetViewerOpenAction(actionId) ' Change the document's open action
                    If Not Data(26) = "Default" Then modCommon.LogMessage(" • magnification set to " & Data(26), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                    Debug.Print("Viewer preferences")
                    ' When not empty, Data(28) must have at least five characters, one flag each.
                    ' The flags can only switch preferences on; a "0" leaves whatever the file
                    ' already had.
                    If Not Data(28) = "" Then
                        If Data(28).Substring(0, 1) = "1" Then pdf.SetViewerPreference(PdfViewerPreference.DisplayDocTitle, True) 'Display the doc title in the viewer UI instead of the file name
                        If Data(28).Substring(1, 1) = "1" Then pdf.SetViewerPreference(PdfViewerPreference.PickTrayByPDFSize, True) 'Pick tray by PDF size
                        If Data(28).Substring(3, 1) = "1" Then pdf.SetViewerPreference(PdfViewerPreference.HideToolbar, True) 'Hide the viewer's tool bars
                        If Data(28).Substring(2, 1) = "1" Then pdf.SetViewerPreference(PdfViewerPreference.HideMenubar, True)  'Hide the viewer's menu bar
                        If Data(28).Substring(4, 1) = "1" Then pdf.SetViewerPreference(PdfViewerPreference.HideWindowUI, True)  ' Hide all user interface elements
                    End If

                    Dim saveFileStatus As GdPictureStatus = Nothing
                    ' Data(11) = "1" selects the encrypted save through a stream with explicit
                    ' passwords and permissions; any other value saves plainly to the output path.
                    If Data(11) = "1" Then
                        ' Encrypt the document

                        ' Inform about encryption parameters:
                        modCommon.LogMessage(" • encryption is enabled (" & Data(4) & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        ' The file is created, or truncated if it exists, before the settings are
                        ' chosen, so the output path is emptied even if the save later fails.
                        Dim output As New FileStream(strOutPDFFilePath, FileMode.Create)
                        ' Option text maps to a cipher: the PDF 1.4 and 1.5 options both give RC4
                        ' 128-bit, 1.2 gives RC4 40-bit, 1.6 AES 128-bit and 1.8 AES 256-bit.
                        Select Case Data(4)
                            Case "Acrobat 3 and later (PDF v1.2)"
                                pdfEncr = PdfEncryption.RC440Bits
                            Case "Acrobat 5 and later (PDF v1.4)"
                                pdfEncr = PdfEncryption.RC4128Bits
                            Case "Acrobat 6 and later (PDF v1.5)"
                                pdfEncr = PdfEncryption.RC4128Bits
                            Case "Acrobat 7 and later (PDF v1.6)"
                                pdfEncr = PdfEncryption.AES128Bits
                            Case "Acrobat 9 and later (PDF v1.8)"
                                pdfEncr = PdfEncryption.AES256Bits
                        End Select

                        ' Define user and owner passwords
                        Dim strUserPwd As String = ""
                        ' A user password is used only when Data(13) is "1"; otherwise an empty
                        ' string is passed. The owner password is passed whenever Data(15) is
                        ' non-empty.
                        If Data(13) = "1" Then strUserPwd = Data(14)

                        Dim strOwnerPwd As String = ""
                        If Not Data(15) = "" Then strOwnerPwd = Data(15)

                        ' Enable/disable printing, document assembly permissions, etc...
                        Dim allowPrinting As Boolean = False
                        Dim allowPrintingFaithful As Boolean = False
                        ' High resolution turns on both printing flags; low resolution allows
                        ' printing without the faithful flag. Unknown text leaves both False.
                        Select Case Data(16) ' printing allowed
                            Case "None"
                                allowPrinting = False
                                allowPrintingFaithful = False
                            Case "Low Resolution (150 dpi)"
                                allowPrinting = True
                                allowPrintingFaithful = False
                            Case "High Resolution"
                                allowPrinting = True
                                allowPrintingFaithful = True
                        End Select

                        Dim allowModifyContents As Boolean = False
                        Dim allowModifyAnnotations As Boolean = False
                        Dim allowFillIn As Boolean = False
                        Dim allowAssembleDocument As Boolean = False

                        ' "None" means no change restrictions, so every change permission is True;
                        ' each deny option clears only its own flags. Unknown text leaves all four
                        ' False.
                        Select Case Data(17) ' Changes allowed
                            Case "None"
                                allowModifyContents = True
                                allowModifyAnnotations = True
                                allowFillIn = True
                                allowAssembleDocument = True
                            Case "Deny all"
                                allowModifyContents = False
                                allowModifyAnnotations = False
                                allowFillIn = False
                                allowAssembleDocument = False
                            Case "Deny adding or changing annotations or form fields", "Deny Adding or changing annotations or form fields is"
                                allowModifyContents = True
                                allowModifyAnnotations = False
                                allowFillIn = False
                                allowAssembleDocument = True
                            Case "Deny editing of form fields"
                                allowModifyContents = True
                                allowModifyAnnotations = True
                                allowFillIn = False
                                allowAssembleDocument = True
                            Case "Deny document assembly"
                                allowModifyContents = True
                                allowModifyAnnotations = True
                                allowFillIn = True
                                allowAssembleDocument = False

                        End Select

                        ' These go through CBool, so Data(18) and Data(19) must read as
                        ' "True"/"False" or as numbers, or an exception is thrown.
                        Dim allowExtractContent As Boolean = CBool(Data(18))
                        Dim allowAccessibility As Boolean = CBool(Data(19))
                        ' The permission booleans are passed in the order SaveToStream expects,
                        ' which differs from the order they were computed above.
                        saveFileStatus = pdf.SaveToStream(output, pdfEncr, strUserPwd, strOwnerPwd, allowPrinting, allowExtractContent, allowModifyContents, allowModifyAnnotations, allowFillIn, allowAccessibility, allowAssembleDocument, allowPrintingFaithful)
                        ' The stream is closed before the overwrite step below, which deletes the
                        ' input and moves this same file.
                        output.Close()
                        Debug.Print("Save the document encrypted using user defined settings")
                    Else
                        saveFileStatus = pdf.SaveToFile(strOutPDFFilePath, True)
                    End If

                    ' Sizes and "--- Done" are logged only after a successful save; on failure the
                    ' last library status is logged instead.
                    If saveFileStatus = GdPictureStatus.OK Then
                        Dim strNewPDFFileSize As String
                        ' In overwrite mode the original is deleted first and the temp file is
                        ' moved onto its path, so the new size is read from Data(1), not from the
                        ' temp path.
                        If Data(3) = "1" Then
                            IO.File.Delete(Data(1))
                            Call modCommon._FileMove(strOutPDFFilePath, Data(1), True)
                            strNewPDFFileSize = Int(New IO.FileInfo(Data(1)).Length / 1024).ToString & " kb"
                        Else
                            ' Without overwrite, the result is measured at Data(2), the path the
                            ' save wrote to.
                            strNewPDFFileSize = Int(New IO.FileInfo(Data(2)).Length / 1024).ToString & " kb"
                        End If

                        modCommon.LogMessage(" • old filesize: " & strOldPDFFileSize, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        modCommon.LogMessage(" • new filesize: " & strNewPDFFileSize, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                        modCommon.LogMessage("--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    Else
                        modCommon.LogMessage(">>> ERROR saving file [" & strOutPDFFilePath & "] Status: " & pdf.GetStat().ToString, LogMessageEnum.eError, True)
                    End If

                    ' The document is closed explicitly here, before the Using block disposes pdf.
                    pdf.CloseDocument()
                Else
                    modCommon.LogMessage(">>> ERROR: Can't open file [" & strInPDFFilePath & "] Status: " & pdf.GetStat().ToString, LogMessageEnum.eError, True)
                End If

            End Using

        Catch ex As Exception
            ' Any unexpected exception is logged as an error under the current command name, and
            ' the method returns without rethrowing.
            modCommon.LogMessage(">>> ERROR in " & modCommon.gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
