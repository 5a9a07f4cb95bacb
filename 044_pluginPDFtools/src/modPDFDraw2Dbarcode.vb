' Adds one 2D barcode to selected pages of a PDF and saves the result under a new path, driven by
' the positional string array Data, whose index is one less than the numbering in the parameter
' list below (Data(1) is the input file, Data(12) the barcode type). Control runs straight
' through: page options are built from the size, orientation and margin fields, a PDFDocument is
' opened at the output path and optionally filled from the input file, and a barcode object is
' chosen and configured by type. The barcode is drawn and saved only if the library reports its
' data valid. The unknown-type and invalid-data paths call Abort instead of Save, and the
' exception handler attempts Abort.
Imports System.IO
Imports PDFTech
Imports PDFTech.Barcodes
Imports PDFTech.Barcodes.Barcode2D

Module modPDFDraw2Dbarcode
    Friend Sub RunPDFDraw2Dbarcode(Data() As String, orgData() As String)
        ' ##GD_PDF_TOOLS##
        ' =================================================================================================================
        ' 1 DrawLine string: Special line parameter.
        ' 2	InFilePDF string: PDF file path to which barcode will be added.
        ' 3	OutFilePDF string: Path to new PDF file with added barcode.
        ' 4	Message string: Message which will be encoded into 2D barcode image.
        ' 5	Pages string: Add image to the selected page(s) with given indexes or enter "0" for all pages.
        ' 6	SizeType string: Page size type ISO 216, DIN, Letter, UserDefined.
        ' 7	PageWidth string: Page width in inches if you choose UserDefined in SizeType parameter.
        ' 8	PageHeight string: Page height in inches if you choose UserDefined in SizeType parameter.
        ' 9	PageOrientation string: Page orientation (LANDSCAPE, PORTRAIT).
        ' 10 Margin integer: Page margins.
        ' 11 X double: Horizontal offset of barcode.
        ' 12 Y double: Vertical offset of barcode.
        ' 13 BarcodeType string: Barcode type.
        ' 14	ModuleSize string: 2D barcode module size properties.
        ' 15	OptionA string: Additional property for code mode, encoding, truncate or bar width.
        ' 16 OptionB string: Additional property for ratio, bar width, encoding or error correction.
        ' =================================================================================================================

        Dim m_PDF As PDFDocument
        PDFTech.PDFDocument.License = ReadSerial("PDFTechLib")
        Try
            LogMessage("--- Adding 2D barcode to page(s) in PDF file [" & Data(2) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' Wrapping the list in commas lets the page test below match whole numbers only:
            ' "1,12" becomes ",1,12,", so page 2 looks for ",2," and is not matched inside ",12,".
            If Data(4) <> "0" Then Data(4) = "," & Data(4) & ","

            LogMessage(" • barcode type is " & Data(12), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' The three-character token "}={" stands for a line break inside the message, so a
            ' single parameter can carry multi-line barcode data.
            Data(3) = Data(3).Replace("}={", vbNewLine)
            LogMessage(" • barcode data is " & Data(3), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim creationOptions As New PDFCreationOptions
            creationOptions.UnitOfMeasure = PDFTech.UnitOfMeasure.Inches

            ' Enum.Parse is case-sensitive and throws on a name that is not a PDFPageSize member;
            ' that exception lands in the Catch below before m_PDF exists.
            creationOptions.PageSize = CType(System.Enum.Parse(GetType(PDFPageSize), Data(5)), PDFPageSize)
            LogMessage(" • page size set to " & Data(5), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            If Data(5) = "UserDefined" Then
                creationOptions.PageWidth = Double.Parse(Data(6))
                creationOptions.PageHeight = Double.Parse(Data(7))
                LogMessage(" • page width set to " & Data(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                LogMessage(" • page height set to " & Data(7), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If
            ' Only the exact uppercase value "LANDSCAPE" selects landscape; any other value,
            ' including an empty one, gives portrait.
            Select Case Data(8)
                Case "LANDSCAPE"
                    creationOptions.PageOrientation = PDFPageOrientation.Landscape
                    LogMessage(" • page orientation set to landscape", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case Else
                    creationOptions.PageOrientation = PDFPageOrientation.Portrait
                    LogMessage(" • page orientation set to portrait", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End Select
            ' One margin value is applied to all four sides, in inches because UnitOfMeasure was
            ' set to Inches above; Double.Parse follows the current culture's decimal separator.
            creationOptions.TopMargin = Double.Parse(Data(9))
            creationOptions.LeftMargin = Double.Parse(Data(9))
            creationOptions.BottomMargin = Double.Parse(Data(9))
            creationOptions.RightMargin = Double.Parse(Data(9))
            LogMessage(" • page margin set to " & Data(9), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' The document is bound to the output path here, so the later Save writes there and
            ' never over the input file.
            m_PDF = New PDFDocument(Data(2), creationOptions)
            If Data(1) <> "" Then
                ' The new document starts with a current page, which is deleted before loading so
                ' the output holds only the input file's pages; with an empty input path that page
                ' is kept and receives the barcode.
                m_PDF.Pages.Delete(m_PDF.CurrentPage)
                m_PDF.LoadPdf(Data(1), "")
            End If

            ' With no type given, barcode2D is an Object, and the type-specific properties set in
            ' each case (ModuleSize, Ratio, Mode, Encoding) are resolved by late binding at run
            ' time, so a property the chosen class lacks fails only when reached and ends in the
            ' Catch.
            Dim barcode2D = Nothing
            Select Case Data(12)
                Case "AztecCode"
                    barcode2D = New AztecCode(Data(3), PDFTech.UnitOfMeasure.Inches)
                    If Data(13) <> "" Then
                        barcode2D.ModuleSize = Double.Parse(Data(13))
                        LogMessage(" • module size set to " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                ' Mode is parsed unconditionally, so for Code16k Data(13) must name a Code16kMode
                ' member; an empty value throws.
                Case "Code16k"
                    barcode2D = New Code16k(Data(3), PDFTech.UnitOfMeasure.Inches)
                    barcode2D.Mode = CType(System.Enum.Parse(GetType(Code16kMode), Data(13)), Code16kMode)
                    LogMessage(" • mode set to " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case "CompactPdf417"
                    barcode2D = New CompactPdf417(Data(3), PDFTech.UnitOfMeasure.Inches)
                    If Data(13) <> "" Then
                        barcode2D.Ratio = Double.Parse(Data(13))
                        LogMessage(" • ratio set to " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                ' DataMatrix requires both fields: Data(13) as a number and Data(14) as a
                ' DataMatrixEncoding name, with no empty-value guard.
                Case "DataMatrix"
                    barcode2D = New DataMatrix(Data(3), PDFTech.UnitOfMeasure.Inches)
                    barcode2D.ModuleSize = Double.Parse(Data(13))
                    LogMessage(" • module size set to " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    barcode2D.Encoding = CType(System.Enum.Parse(GetType(DataMatrixEncoding), Data(14)), DataMatrixEncoding)
                    LogMessage(" • encoding set to " & Data(14), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case "MacroPdf417"
                    barcode2D = New MacroPdf417(Data(3), PDFTech.UnitOfMeasure.Inches)
                    If Data(13) <> "" Then
                        barcode2D.Ratio = Double.Parse(Data(13))
                        LogMessage(" • ratio set to " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                Case "MicroPdf417"
                    barcode2D = New MicroPdf417(Data(3), PDFTech.UnitOfMeasure.Inches)
                    If Data(13) <> "" Then
                        barcode2D.Ratio = Double.Parse(Data(13))
                        LogMessage(" • ratio set to " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                    ' For MicroPdf417 the second option is a bar width, not an encoding as in
                    ' DataMatrix or QRCode.
                    If Data(14) <> "" Then
                        barcode2D.BarWidth = Double.Parse(Data(14))
                        LogMessage(" • bar width set to " & Data(14), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                Case "PDF417"
                    barcode2D = New PDF417(Data(3), PDFTech.UnitOfMeasure.Inches)
                    If Data(13) <> "" Then
                        barcode2D.Ratio = Double.Parse(Data(13))
                        LogMessage(" • ratio set to " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                    If Data(14) <> "" Then
                        ' CBool on a string accepts "True"/"False" or a numeric string, where any
                        ' nonzero number gives True.
                        barcode2D.Truncated = CBool(Data(14))
                        LogMessage(" • truncated set to " & Data(14), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                Case "QRCode"
                    barcode2D = New QRCode(Data(3), PDFTech.UnitOfMeasure.Inches)
                    barcode2D.ModuleSize = Double.Parse(Data(13))
                    LogMessage(" • module size set to " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    barcode2D.QRCodeEncoding = CType(System.Enum.Parse(GetType(QRCodeEncoding), Data(14)), QRCodeEncoding)
                    LogMessage(" • encoding set to " & Data(14), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case "Semacode"
                    barcode2D = New Semacode(Data(3), PDFTech.UnitOfMeasure.Inches)
                    barcode2D.ModuleSize = Double.Parse(Data(13))
                    LogMessage(" • module size set to " & Data(13), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Semacode is configured with the DataMatrixEncoding enum, the same as the
                    ' DataMatrix case.
                    barcode2D.Encoding = CType(System.Enum.Parse(GetType(DataMatrixEncoding), Data(14)), DataMatrixEncoding)
                    LogMessage(" • encoding set to " & Data(14), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Case Else
                    LogMessage(">>> WARNING: Unknown barcode type!", LogMessageEnum.eWarning, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Exits before the "--- Done" log line, so a run with an unknown type ends
                    ' after the warning.
                    m_PDF.Abort()
                    Exit Sub
            End Select
            ' The invalid-data error passes True as the last argument, unlike the progress lines,
            ' which follow the AutoLog setting.
            If barcode2D.IsCodeValid Then
                LogMessage(" • position: top=" & Data(11) & ", left=" & Data(10), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                ' Pages are indexed from 0, while the page list uses 1-based numbers, hence the p
                ' + 1 in the test below.
                For p = 0 To m_PDF.Pages.Count - 1
                    If (Data(4) = "0") Or ((Data(4) <> "0" And Data(4).Contains("," & (p + 1).ToString & ","))) Then
                        Dim objCanvas As Canvas = m_PDF.Pages(p).Body
                        ' The same barcode object is placed on every selected page at X = Data(10)
                        ' and Y = Data(11), both in inches; the log line above labels Y as top and
                        ' X as left.
                        objCanvas.Add2DBarcode(barcode2D, Double.Parse(Data(10)), Double.Parse(Data(11)))
                        LogMessage(" • added barcode to page " & (p + 1).ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                Next
                m_PDF.Save()
            Else
                LogMessage(">>> ERROR: Barcode data is not valid! PDF file not created!", LogMessageEnum.eError, True)
                m_PDF.Abort()
            End If
            LogMessage("--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        Catch ex As Exception
            ' The error is logged with True, like the invalid-data message; Abort is wrapped in
            ' its own Try because m_PDF is still Nothing when the failure happens before the
            ' document is created, such as a bad page size.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Try
                m_PDF.Abort()
            Catch
            End Try
        End Try
    End Sub
End Module
