Imports System.Drawing
Imports System.IO
Imports Xunit
Imports pluginPDFtools

''' <summary>
''' The jobs that read or change page content, forms, images and security, through the module function
''' Execute calls once the licence check has passed.
''' </summary>
Public Class ContentTests

    <Fact>
    Public Sub AddWatermarkTextWritesTheTextOnEveryPage()
        Dim dir As String = NewDir("wmtext")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_AddWatermarkText")
            modPDFAddWatermarkText.RunPDFAddWatermarkText(Data(source, Path.Combine(dir, "b.pdf"), "DRAFT", "1", "1", "40", "DejaVu Sans"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.All(PageTexts(Path.Combine(dir, "b.pdf")), Sub(t) Assert.Contains("DRAFT", t))
        End Using
    End Sub

    <Fact>
    Public Sub AddWatermarkImagePutsTheImageInTheMiddleOfEveryPage()
        Dim dir As String = NewDir("wmimage")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two"})
        Using bmp As New Bitmap(40, 40)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Red)
            End Using
            bmp.Save(Path.Combine(dir, "mark.png"), Imaging.ImageFormat.Png)
        End Using
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_AddWatermarkImage")
            modPDFAddWatermarkImage.RunPDFAddWatermarkImage(Data(source, Path.Combine(dir, "b.pdf"), Path.Combine(dir, "mark.png")), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using page As Bitmap = Render(Path.Combine(dir, "b.pdf"), 2, 36)
                Dim middle As Color = page.GetPixel(page.Width \ 2, page.Height \ 2)
                Assert.True(middle.R > 200 AndAlso middle.G < 60, middle.ToString)
                Assert.Equal(Color.White.ToArgb, page.GetPixel(page.Width \ 10, page.Height \ 2).ToArgb)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ExtractTextSavesTheTextOfAPageRangeToVariableAndFile()
        Dim dir As String = NewDir("text")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two", "Three"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_ExtractText")
            Dim args As String() = Data(source, "2", "0", "1", "", "1", Path.Combine(dir, "text.txt"), "0", "", "")
            Dim org As String() = Data(source, "2", "0", "1", "<Text>", "1", Path.Combine(dir, "text.txt"), "0", "", "")
            modPDFExtractText.RunPDFExtractText(args, org)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("Two" & vbCrLf & "Three" & vbCrLf, Variable(plugin, "Text").Replace(vbLf, vbCrLf).Replace(vbCr & vbCr, vbCr))
            Assert.Equal(Variable(plugin, "Text"), File.ReadAllText(Path.Combine(dir, "text.txt")))
            Assert.Contains("extracted 2 pages", WorkflowLog())
        End Using
    End Sub

    <Fact>
    Public Sub ExtractTextOpensAPasswordProtectedFileWithItsPassword()
        Dim dir As String = NewDir("text-password")
        Dim locked = PdfSharp.Pdf.IO.PdfReader.Open(MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two"}), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Modify)
        locked.SecuritySettings.UserPassword = "secret"
        locked.Save(Path.Combine(dir, "locked.pdf"))
        Dim source As String = Path.Combine(dir, "locked.pdf")
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_ExtractText")
            modPDFExtractText.RunPDFExtractText(Data(source, "0", "0", "1", "", "0", "", "0", "", "secret"), Data(source, "0", "0", "1", "<Text>", "0", "", "0", "", "secret"))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("One" & vbCrLf & "Two" & vbCrLf, Variable(plugin, "Text").Replace(vbLf, vbCrLf).Replace(vbCr & vbCr, vbCr))
        End Using
    End Sub

    <Fact>
    Public Sub ExtractTextWithOcrReadsTheRenderedPage()
        Dim dir As String = NewDir("ocr")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"INVOICE"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_ExtractText")
            Dim args As String() = Data(source, "0", "0", "1", "", "0", "", "1", "eng", "")
            modPDFExtractText.RunPDFExtractText(args, Data(source, "0", "0", "1", "<Text>", "0", "", "1", "eng", ""))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("INVOICE", Variable(plugin, "Text").Trim())
            Assert.Contains("confidence-level", WorkflowLog())
        End Using
    End Sub

    <Fact>
    Public Sub FillAcroFormSetsAndFlattensTheFieldsThatAcroFormListReads()
        Dim dir As String = NewDir("form")
        Dim source As String = MakePdf(Path.Combine(dir, "form.pdf"), {"Form"}, field:="Name")
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_AcroFormList")
            modPDFAcroFormList.RunPDFAcroFormList(Data(source, "Fields", "tblFields", ""), Nothing)
            Assert.Equal("Name", plugin.RecordData.Rows.Cast(Of DataRow).Single()("fldFieldName"))
            Dim fields As String = "Name" & modEncryption.MASTER_SEP_4 & "Jane Doe" & modEncryption.MASTER_SEP_A & "Other" & modEncryption.MASTER_SEP_4 & "x"
            ' not flattened: the field keeps the value
            modPDFFillAcroForm.RunPDFFillAcroForm(Data(source, Path.Combine(dir, "filled.pdf"), fields, "0"), Nothing)
            modPDFAcroFormList.RunPDFAcroFormList(Data(Path.Combine(dir, "filled.pdf"), "Fields", "tblFields", ""), Nothing)
            Assert.Equal("Jane Doe", plugin.RecordData.Rows.Cast(Of DataRow).Single()("fldFieldValue"))
            Assert.True(CBool(plugin.SettingsRuntime.Rows(0)("PostRecordData")))
            ' flattened: the value is page text and the field is gone
            modPDFFillAcroForm.RunPDFFillAcroForm(Data(source, Path.Combine(dir, "flat.pdf"), fields, "1"), Nothing)
            Assert.Contains("JaneDoe", PageTexts(Path.Combine(dir, "flat.pdf")).Single())
            modPDFAcroFormList.RunPDFAcroFormList(Data(Path.Combine(dir, "flat.pdf"), "Fields", "tblFields", ""), Nothing)
            Assert.Empty(plugin.RecordData.Rows)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub Add1DbarcodeDrawsTheCodeOnTheListedPages()
        Dim dir As String = NewDir("barcode1d")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_Add1Dbarcode")
            modPDFDraw1Dbarcode.RunPDFDraw1Dbarcode(Data(source, Path.Combine(dir, "b.pdf"), "PLUGIN-044", "2", "Code_128", "15", "", "20", "80", "None", "", "A4", "", "", "PORTRAIT", "0", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal(2, PageCount(Path.Combine(dir, "b.pdf")))
            Assert.Null(ReadBarcode(Path.Combine(dir, "b.pdf"), 1))
            Assert.Equal("PLUGIN-044", ReadBarcode(Path.Combine(dir, "b.pdf"), 2))
            ' data the symbology cannot hold: nothing is written
            modPDFDraw1Dbarcode.RunPDFDraw1Dbarcode(Data(source, Path.Combine(dir, "c.pdf"), "ABC", "0", "Ean13", "15", "", "20", "80", "None", "", "A4", "", "", "PORTRAIT", "0", "1"), Nothing)
            Assert.Contains("Barcode data is not valid", ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "c.pdf")))
        End Using
    End Sub

    <Fact>
    Public Sub Add2DbarcodeDrawsAQRCodeOnANewPage()
        Dim dir As String = NewDir("barcode2d")
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_Add2Dbarcode")
            modPDFDraw2Dbarcode.RunPDFDraw2Dbarcode(Data("", Path.Combine(dir, "qr.pdf"), "Hello}={QR", "0", "Letter", "", "", "PORTRAIT", "0.5", "1", "1", "QRCode", "0.04", "Byte"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("Hello" & vbNewLine & "QR", ReadBarcode(Path.Combine(dir, "qr.pdf"), 1))
        End Using
    End Sub

    <Fact>
    Public Sub CompressRecodesImagesAndCanEncrypt()
        Dim dir As String = NewDir("compress")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two"}, picture:=True)
        Dim options As New List(Of String) From {source, Path.Combine(dir, "b.pdf"), "0", "Acrobat 7 and later (PDF v1.6)", "", "JPEG", "30", "Zip", "5", "000000", "0", "", "0", "", "", "High Resolution", "None", "1", "1",
            "Small", "Tester", "", "", "Default", "Default", "Default", "", "", ""}
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_Compress")
            modPDFCompress.RunPDFCompress(Data(options.ToArray()), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.True(New FileInfo(Path.Combine(dir, "b.pdf")).Length < New FileInfo(source).Length)
            Using doc = UglyToad.PdfPig.PdfDocument.Open(Path.Combine(dir, "b.pdf"))
                Assert.Equal("Small", doc.Information.Title)
                Assert.All(doc.GetPages(), Sub(p) Assert.Equal("/DCTDecode", p.GetImages().Single().ImageDictionary.Data.Values.OfType(Of UglyToad.PdfPig.Tokens.NameToken).Select(Function(n) n.ToString()).First(Function(n) n.EndsWith("Decode"))))
            End Using
            ' encryption with an open password: readable only with it
            options(1) = Path.Combine(dir, "c.pdf") : options(10) = "1" : options(12) = "1" : options(13) = "secret" : options(14) = "owner"
            modPDFCompress.RunPDFCompress(Data(options.ToArray()), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.ThrowsAny(Of Exception)(Sub() PageTexts(Path.Combine(dir, "c.pdf")))
            Assert.Equal({"One", "Two"}, PageTexts(Path.Combine(dir, "c.pdf"), "secret"))
            ' a protected input needs its password
            options(0) = Path.Combine(dir, "c.pdf") : options(1) = Path.Combine(dir, "d.pdf") : options(10) = "0"
            modPDFCompress.RunPDFCompress(Data(options.ToArray()), Nothing)
            Assert.Contains("Document is password protected", ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "d.pdf")))
        End Using
    End Sub

    ''' <summary>Each security compatibility encrypts with the key the setup form names for it: 40-bit RC4 for PDF v1.2, 128-bit RC4 for v1.4 and v1.5.</summary>
    <Fact>
    Public Sub CompressEncryptsWithTheKeyLengthOfTheChosenCompatibility()
        Dim dir As String = NewDir("compresslevels")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One"})
        Dim options As New List(Of String) From {source, "", "0", "", "", "None", "50", "None", "5", "000000", "1", "", "0", "", "owner", "High Resolution", "None", "1", "1",
            "", "", "", "", "Default", "Default", "Default", "", "", ""}
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_Compress")
            For Each level In {"Acrobat 3 and later (PDF v1.2)", "Acrobat 5 and later (PDF v1.4)", "Acrobat 6 and later (PDF v1.5)"}
                options(1) = Path.Combine(dir, level.Substring(8, 1) & ".pdf") : options(3) = level
                modPDFCompress.RunPDFCompress(Data(options.ToArray()), Nothing)
                Assert.False(plugin.RunError, ErrorMessage(plugin))
                Assert.Equal({"One"}, PageTexts(options(1)))
            Next
            Assert.Equal(1.0, EncryptEntry(Path.Combine(dir, "3.pdf"), "V"))
            Assert.Equal(2.0, EncryptEntry(Path.Combine(dir, "5.pdf"), "V"))
            Assert.Equal(128.0, EncryptEntry(Path.Combine(dir, "5.pdf"), "Length"))
            Assert.Equal(2.0, EncryptEntry(Path.Combine(dir, "6.pdf"), "V"))
            Assert.Equal(128.0, EncryptEntry(Path.Combine(dir, "6.pdf"), "Length"))
        End Using
    End Sub

    ''' <summary>The annotation and form-field choice the setup form offers denies just those: content changes and assembly stay allowed.</summary>
    <Fact>
    Public Sub CompressDeniesOnlyTheChangesChosenInTheForm()
        Dim dir As String = NewDir("compresschanges")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One"})
        Dim options As New List(Of String) From {source, Path.Combine(dir, "b.pdf"), "0", "Acrobat 9 and later (PDF v1.8)", "", "None", "50", "None", "5", "000000", "1", "", "0", "", "owner", "High Resolution",
            "Deny Adding or changing annotations or form fields is", "1", "1", "", "", "", "", "Default", "Default", "Default", "", "", ""}
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_Compress")
            modPDFCompress.RunPDFCompress(Data(options.ToArray()), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim permissions As Integer = CInt(EncryptEntry(Path.Combine(dir, "b.pdf"), "P"))
            Assert.Equal(8, permissions And 8)          ' modify contents
            Assert.Equal(1024, permissions And 1024)    ' assemble
            Assert.Equal(0, permissions And 32)         ' annotations
            Assert.Equal(0, permissions And 256)        ' fill in forms
        End Using
    End Sub

    ''' <summary>Each of the setup form's Hide Menu Bar and Hide Tool Bars boxes hides the bar it names.</summary>
    <Fact>
    Public Sub CompressHidesTheBarsTickedInTheForm()
        Dim dir As String = NewDir("compressviewer")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One"})
        Dim options As New List(Of String) From {source, "", "0", "", "", "None", "50", "None", "5", "000000", "0", "", "0", "", "", "High Resolution", "None", "1", "1",
            "", "", "", "", "Default", "Default", "Default", "", "", ""}
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_Compress")
            For Each flags In {"00100", "00010"}
                options(1) = Path.Combine(dir, flags & ".pdf") : options(27) = flags
                modPDFCompress.RunPDFCompress(Data(options.ToArray()), Nothing)
                Assert.False(plugin.RunError, ErrorMessage(plugin))
            Next
            Assert.True(ViewerPreference(Path.Combine(dir, "00100.pdf"), "HideMenubar"))
            Assert.False(ViewerPreference(Path.Combine(dir, "00100.pdf"), "HideToolbar"))
            Assert.True(ViewerPreference(Path.Combine(dir, "00010.pdf"), "HideToolbar"))
            Assert.False(ViewerPreference(Path.Combine(dir, "00010.pdf"), "HideMenubar"))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveRestrictionsNeedsTheOwnerPasswordAndKeepsABackup()
        Dim dir As String = NewDir("restrictions")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One"})
        Dim locked = PdfSharp.Pdf.IO.PdfReader.Open(source, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Modify)
        locked.SecuritySettings.OwnerPassword = "owner"
        locked.SecuritySettings.PermitPrint = False
        locked.Save(Path.Combine(dir, "locked.pdf"))
        Dim target As String = Path.Combine(dir, "locked.pdf")
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_RemoveRestrictions")
            modPDFRemoveRestrictions.RunPDFRemoveRestrictions(Data(target, "1", "wrong"), Nothing)
            Assert.Contains("Incorrect password", ErrorMessage(plugin))
            Assert.Throws(Of PdfSharp.Pdf.IO.PdfReaderException)(Sub() PdfSharp.Pdf.IO.PdfReader.Open(target, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Modify))
            pluginPDFtools.modCommon.gError = False
            modPDFRemoveRestrictions.RunPDFRemoveRestrictions(Data(target, "1", "owner"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim opened = PdfSharp.Pdf.IO.PdfReader.Open(target, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Modify)
            Assert.False(opened.SecuritySettings.IsEncrypted)
            Assert.Equal({"One"}, PageTexts(target))
            Assert.Throws(Of PdfSharp.Pdf.IO.PdfReaderException)(Sub() PdfSharp.Pdf.IO.PdfReader.Open(target & ".bak", PdfSharp.Pdf.IO.PdfDocumentOpenMode.Modify))
        End Using
    End Sub

    <Fact>
    Public Sub HtmlToPDFLaysOutTheHtmlFile()
        Dim dir As String = NewDir("html")
        File.WriteAllText(Path.Combine(dir, "page.html"), "<html><body><h1>Invoice 42</h1><p>Total due</p></body></html>")
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_HtmlToPDF")
            modPDFHtmlToPDF.RunPDFHtmlToPDF(Data(Path.Combine(dir, "page.html"), Path.Combine(dir, "page.pdf")), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim pages As String() = PageTexts(Path.Combine(dir, "page.pdf"))
            Assert.Single(pages)
            Assert.Contains("Invoice42", pages(0))
        End Using
    End Sub

    <Fact>
    Public Sub PublishReportsAMissingConverter()
        Dim dir As String = NewDir("publish")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One"})
        Dim args As String() = Enumerable.Repeat("", 54).ToArray()
        args(1) = source : args(2) = Path.Combine(dir, "book") : args(3) = Path.Combine(dir, "ePageCreator.exe") : args(35) = "0"
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_Publish")
            modPDFpublish.RunPDFpublish(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("ePageCreator executable not found", ErrorMessage(plugin))
            Assert.False(Directory.Exists(Path.Combine(dir, "book")))
        End Using
    End Sub

End Class
