' Stamps a one-dimensional barcode onto selected pages of a PDF and saves the result to the output
' path. Parameters are read from Data by position, and the first six steps must run in order: set
' the license, build creation options (page size, orientation, margins), create the document,
' optionally load a source PDF, build the barcode by its type name, then size and style it. A
' barcode that passes IsCodeValid is drawn on each listed page and the file is saved. Invalid
' data, or any exception, aborts the document instead.
Imports System.IO
Imports PDFTech

Module modPDFDraw1Dbarcode

    Friend Sub RunPDFDraw1Dbarcode(ByVal Data() As String, ByVal orgData() As String)

        ' The license must be in place before the PDFDocument constructor below runs.
        PDFDocument.License = ReadSerial("PDFTechLib")

        ' Starts as Nothing so the Catch block can tell whether a document was ever created.
        Dim pdfDoc As PDFDocument = Nothing

        Try

            ' Parameter #1: FILE2LOAD
            ' Parameter #2: FILE
            ' Parameter #3: CODE
            ' Parameter #4: PAGES
            ' Parameter #5: TYPE
            ' Parameter #6: HEIGHT
            ' Parameter #7: WIDTH
            ' Parameter #8: LEFT
            ' Parameter #9: TOP
            ' Parameter #10: BEARER
            ' Parameter #11: BEARERWIDTH
            ' Parameter #12: SIZE
            ' Parameter #13: PSIZEWIDTH
            ' Parameter #14: PSIZEHEIGHT
            ' Parameter #15: ORIENTATION
            ' Parameter #16: MARGIN
            ' Parameter #17: SHOWCODE

            LogMessage("--- Adding 1D barcode to page(s) in PDF file [" & Data(2) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            ' A page list of "0" means every page. Any other list is wrapped in commas so each
            ' page number can be matched as a whole token. For example, "1,3,10" becomes
            ' ",1,3,10,", and the search for ",1," cannot hit the 10. Spaces in the list would
            ' stop pages from matching.
            If Data(4) = "0" Then
            Else
                Data(4) = "," & Data(4) & ","
            End If
            LogMessage(" • barcode type is " & Data(5), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            ' The sequence "}={" stands for a line break, so a multi-line barcode value can travel
            ' in one parameter.
            Data(3) = Data(3).Replace("}={", vbCrLf)
            LogMessage(" • barcode data is " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            Dim x As New PDFCreationOptions
            x.UnitOfMeasure = UnitOfMeasure.Millimeter
            ' Enum.Parse is case-sensitive here. The size name must match a PDFPageSize member
            ' exactly, or an ArgumentException is raised and handled by the Catch block.
            x.PageSize = [Enum].Parse(GetType(PDFPageSize), Data(12))
            LogMessage(" • page size set to " & Data(12), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            ' Width and height are read only for UserDefined, and they are in millimetres because
            ' of the unit set above. Double.Parse follows the current culture's decimal separator.
            If Data(12) = "UserDefined" Then
                x.PageWidth = Double.Parse(Data(13))
                x.PageHeight = Double.Parse(Data(14))
                LogMessage(" • page width set to " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                LogMessage(" • page height set to " & Data(14), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            ' Only the exact text "LANDSCAPE" gives landscape. Any other value, including
            ' lowercase, falls back to portrait.
            Select Case Data(15)
                Case "LANDSCAPE"
                    x.PageOrientation = PDFPageOrientation.Landscape
                    LogMessage(" • page orientation set to landscape", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Case Else
                    x.PageOrientation = PDFPageOrientation.Portrait
                    LogMessage(" • page orientation set to portrait", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End Select
            ' A single MARGIN value is applied to all four sides.
            x.TopMargin = Double.Parse(Data(16))
            x.LeftMargin = Double.Parse(Data(16))
            x.BottomMargin = Double.Parse(Data(16))
            x.RightMargin = Double.Parse(Data(16))
            LogMessage(" • page margin set to " & Data(16), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            ' The document is bound to the output path now, but nothing is written until Save runs
            ' at the end.
            pdfDoc = New PDFDocument(Data(2), x)

            If Data(1) = "" Then
            Else
                ' The new document's current page is deleted before the source PDF is loaded, so
                ' the pages stamped later come from the loaded file.
                pdfDoc.Pages.Delete(pdfDoc.CurrentPage)
                pdfDoc.LoadPdf(Data(1), "")
            End If

            ' Declared without a type, so Barcodes is Object and every member used below is
            ' resolved at run time. If TYPE matches no Case, it stays Nothing and the first
            ' assignment in the With block throws into the Catch block.
            Dim Barcodes = Nothing

            Select Case Data(5)

                Case "AustraliaPost" : Barcodes = New Barcodes.Barcode1D.AustraliaPost(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Codabar" : Barcodes = New Barcodes.Barcode1D.Codabar(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Code_128"
                    Barcodes = New Barcodes.Barcode1D.Code_128(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                    ' Code_128 gets automatic character-set selection, and so does SwissPostParcel
                    ' below.
                    Barcodes.CharSet = PDFTech.Barcodes.Code128.Automatic
                Case "Code11" : Barcodes = New Barcodes.Barcode1D.Code11(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Code32" : Barcodes = New Barcodes.Barcode1D.Code32(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Code39" : Barcodes = New Barcodes.Barcode1D.Code39(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Code93" : Barcodes = New Barcodes.Barcode1D.Code93(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "DeutschePostIdentcode" : Barcodes = New Barcodes.Barcode1D.DeutschePostIdentcode(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "DeutschePostLeitcode" : Barcodes = New Barcodes.Barcode1D.DeutschePostLeitcode(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Ean13" : Barcodes = New Barcodes.Barcode1D.Ean13(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Ean8" : Barcodes = New Barcodes.Barcode1D.Ean8(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Industrial2of5" : Barcodes = New Barcodes.Barcode1D.Industrial2of5(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "IntelligentMail" : Barcodes = New Barcodes.Barcode1D.IntelligentMail(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Interleaved2of5" : Barcodes = New Barcodes.Barcode1D.Interleaved2of5(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Isbn" : Barcodes = New Barcodes.Barcode1D.Isbn(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Ismn" : Barcodes = New Barcodes.Barcode1D.Ismn(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Issn" : Barcodes = New Barcodes.Barcode1D.Issn(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Itf14" : Barcodes = New Barcodes.Barcode1D.Itf14(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Jan13" : Barcodes = New Barcodes.Barcode1D.Jan13(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Jan8" : Barcodes = New Barcodes.Barcode1D.Jan8(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Kix" : Barcodes = New Barcodes.Barcode1D.Kix(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Msi" : Barcodes = New Barcodes.Barcode1D.Msi(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "NumlyNumber" : Barcodes = New Barcodes.Barcode1D.NumlyNumber(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Opc" : Barcodes = New Barcodes.Barcode1D.Opc(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Pharmacode" : Barcodes = New Barcodes.Barcode1D.Pharmacode(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Planet" : Barcodes = New Barcodes.Barcode1D.Planet(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Postnet" : Barcodes = New Barcodes.Barcode1D.Postnet(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Pzn" : Barcodes = New Barcodes.Barcode1D.Pzn(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "RoyalMail" : Barcodes = New Barcodes.Barcode1D.RoyalMail(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Scc14" : Barcodes = New Barcodes.Barcode1D.Scc14(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "SingaporePost" : Barcodes = New Barcodes.Barcode1D.SingaporePost(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Sscc18" : Barcodes = New Barcodes.Barcode1D.Sscc18(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "SwissPostParcel"
                    Barcodes = New Barcodes.Barcode1D.SwissPostParcel(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                    Barcodes.CharSet = PDFTech.Barcodes.Code128.Automatic
                Case "Telepen" : Barcodes = New Barcodes.Barcode1D.Telepen(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "UccEan128" : Barcodes = New Barcodes.Barcode1D.UccEan128(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "Upc_E" : Barcodes = New Barcodes.Barcode1D.Upc_E(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "UpcA" : Barcodes = New Barcodes.Barcode1D.UpcA(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                ' These two types are built from an integer with no unit argument. Non-numeric
                ' CODE text makes CInt throw.
                Case "UspsFim" : Barcodes = New Barcodes.Barcode1D.UspsFim(CInt(Data(3)))
                Case "UspsHorizontalBars" : Barcodes = New Barcodes.Barcode1D.UspsHorizontalBars(CInt(Data(3)))
                Case "UspsPicUccEan128" : Barcodes = New Barcodes.Barcode1D.UspsPicUccEan128(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "UspsSackLabel" : Barcodes = New Barcodes.Barcode1D.UspsSackLabel(Data(3), PDFTech.UnitOfMeasure.Millimeter)
                Case "UspsTrayLabel" : Barcodes = New Barcodes.Barcode1D.UspsTrayLabel(Data(3), PDFTech.UnitOfMeasure.Millimeter)

            End Select
            With Barcodes
                ' The unit is set for every type, including the two built without one, so width,
                ' height and position are all read as millimetres.
                .UnitOfMeasure = UnitOfMeasure.Millimeter
                ' SHOWCODE must convert with CBool. "True" and "False" work, while an empty string
                ' throws.
                .DisplayCode = CBool(Data(17))

                ' Note that WIDTH sets BarWidth and HEIGHT sets BarHeight. An empty value leaves
                ' the library's default in place.
                If Data(7) = "" Then
                Else
                    .BarWidth = Double.Parse(Data(7))
                    LogMessage(" • width set to " & Data(7), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End If

                If Data(6) = "" Then
                Else
                    .BarHeight = Double.Parse(Data(6))
                    LogMessage(" • height set to " & Data(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End If

                ' Bearer settings are applied only to the listed types. For every other type,
                ' BEARER and BEARERWIDTH are never parsed, so bad values there cause no error. For
                ' the listed types, BEARER must be an exact BearerBarStyle name.
                Select Case Data(5)
                    Case "Code_128", "DeutschePostIdentcode", "DeutschePostLeitcode", "Industrial2of5", "Interleaved2of5", "Itf14", "Opc", "Scc14", "Sscc18", "SwissPostParcel", "UccEan128", "UspsPicUccEan128", "UspsSackLabel", "UspsTrayLabel"
                        .BearerBarStyle = [Enum].Parse(GetType(PDFTech.Barcodes.BearerBarStyle), Data(10))
                        LogMessage(" • bearer style set to " & Data(10), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        If Data(11) = "" Then
                        Else
                            .BearerBarWidth = Double.Parse(Data(11))
                            LogMessage(" • bearer width set to " & Data(11), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        End If
                End Select
            End With
            ' These are logged after the assignments, so the log shows the effective size,
            ' including defaults when a parameter was blank.
            LogMessage(" • barcode real width is " & Barcodes.BarWidth.ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage(" • barcode real height is " & Barcodes.BarHeight.ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            ' The document is saved only when the barcode reports valid data. Otherwise it is
            ' aborted and no output is written.
            If Barcodes.IsCodeValid Then
                LogMessage(" • position: top=" & Data(9) & ", left=" & Data(8), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                ' Pages are indexed from zero but the page list counts from one, hence ctr + 1.
                ' For example, with ",2,4," on a five-page file, ctr = 1 searches for ",2," and
                ' stamps page 2.
                For ctr As Integer = 0 To pdfDoc.Pages.Count - 1
                    If Data(4) = "0" Or (Data(4) <> "0" And Data(4).Contains("," & CInt(ctr + 1).ToString & ",")) Then
                        ' The same barcode object is drawn on every selected page at the same LEFT
                        ' and TOP position, in millimetres. The cast assumes each page body is a
                        ' Canvas and throws otherwise.
                        CType(pdfDoc.Pages.Item(ctr).Body, Canvas).Add1DBarcode(Barcodes, Double.Parse(Data(8)), Double.Parse(Data(9)))
                        LogMessage(" • added barcode to page " & CInt(CInt(ctr + 1)).ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
                Next

                ' Writes to the output path that was given when the document was constructed.
                pdfDoc.Save()
            Else
                ' Passing True logs this error whatever the AutoLog setting is.
                LogMessage(">>> ERROR: Barcode data is not valid! PDF file not created!", LogMessageEnum.eError, True)
                pdfDoc.Abort()
            End If

            LogMessage("--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

        Catch ex As Exception

            ' Any failure ends up here: a parse error, an unknown enum name, a load failure or a
            ' missing barcode object. It is logged regardless of AutoLog.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Try
                ' Guarded because pdfDoc is still Nothing if the failure came before construction,
                ' and because Abort itself may fail. Either error is swallowed.
                pdfDoc.Abort()
            Catch
            End Try

        End Try

    End Sub

End Module
