Imports System.IO
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports OfficeOpenXml
Imports UglyToad.PdfPig
Imports Xunit

''' <summary>
''' The spreadsheet, Word, PostScript and printing commands, one run each through the module function
''' Execute calls, on workbooks and documents the test makes. Printing goes to the lp stand-in, a folder
''' printer under Host.PrintSpool.
''' </summary>
Public Class OfficeTests

    ''' <summary>A workbook with a "Data" sheet (header and two rows) and a "Notes" sheet.</summary>
    Private Shared Function NewWorkbook(dir As String) As String
        Dim f As String = Path.Combine(dir, "book.xlsx")
        Using p As New ExcelPackage()
            Dim data = p.Workbook.Worksheets.Add("Data")
            data.Cells("A1").Value = "Name" : data.Cells("B1").Value = "City" : data.Cells("C1").Value = "Qty"
            data.Cells("A2").Value = "Alice" : data.Cells("B2").Value = "Rome" : data.Cells("C2").Value = 3
            data.Cells("A3").Value = "Bob" : data.Cells("B3").Value = "Oslo, NO" : data.Cells("C3").Value = 5
            p.Workbook.Worksheets.Add("Notes").Cells("A1").Value = "remember"
            p.SaveAs(New FileInfo(f))
        End Using
        Return f
    End Function

    Private Shared Function PdfText(f As String) As String
        Using doc = PdfDocument.Open(f)
            Return String.Join(vbLf, doc.GetPages().Select(Function(p) p.Text))
        End Using
    End Function

    ''' <summary>The jobs the folder printer holds for one printer, oldest first.</summary>
    Private Shared Function PrintJobs(printer As String) As String()
        Dim dir As String = Path.Combine(PrintSpool, printer)
        If Not Directory.Exists(dir) Then Return {}
        Return Directory.GetFiles(dir).Where(Function(f) Not f.EndsWith(".options")).OrderBy(Function(f) File.GetLastWriteTime(f)).ToArray()
    End Function

    <Fact>
    Public Sub ExportXLS2CSVWithCustomSeparatorSkippingAColumnAndTheHeader()
        Dim dir As String = NewDir("xls2csv")
        Dim book As String = NewWorkbook(dir)
        Dim csv As String = Path.Combine(dir, "out", "data.csv")
        Using plugin As pluginFile.comClass = NewPlugin("ExportXLS2CSV")
            pluginFile.modExportXLS2CSV.RunExportXLS2CSV(Data(book, csv, "1", "1", "Data", "CUSTOM", ";", "1", "0", "0", "0", "", "1", "3"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"Alice;Rome", "Bob;Oslo, NO"}, File.ReadAllLines(csv))
            ' append, default separator, always quoted
            pluginFile.modExportXLS2CSV.RunExportXLS2CSV(Data(book, csv, "0", "1", "Notes", "", "", "0", "1", "1", "0", "", "0", ""), Nothing)
            Assert.Equal({"Alice;Rome", "Bob;Oslo, NO", """remember"""}, File.ReadAllLines(csv))
        End Using
    End Sub

    <Fact>
    Public Sub ExportXLS2CSVRefusesToOverwrite()
        Dim dir As String = NewDir("xls2csverr")
        Dim csv As String = Path.Combine(dir, "data.csv")
        File.WriteAllText(csv, "old")
        Using plugin As pluginFile.comClass = NewPlugin("ExportXLS2CSV")
            pluginFile.modExportXLS2CSV.RunExportXLS2CSV(Data(NewWorkbook(dir), csv, "0", "0", "", "", "", "0", "0", "0", "0", "", "0", ""), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("OVERWRITE=off", ErrorMessage(plugin))
            Assert.Equal("old", File.ReadAllText(csv))
        End Using
    End Sub

    <Fact>
    Public Sub ExportXLS2HTMLSkippingARow()
        Dim dir As String = NewDir("xls2html")
        Dim html As String = Path.Combine(dir, "data.html")
        Using plugin As pluginFile.comClass = NewPlugin("ExportXLS2HTML")
            pluginFile.modExportXLS2HTML.RunExportXLS2HTML(Data(NewWorkbook(dir), html, "1", "0", "Data", "", "1", "2", "0", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim text As String = File.ReadAllText(html)
            Assert.Contains("<td>Bob</td>", text)
            Assert.DoesNotContain("Alice", text)
            Assert.DoesNotContain("remember", text)
            ' overwrite off with columns skipped: refused, the existing file stays
            pluginFile.modExportXLS2HTML.RunExportXLS2HTML(Data(NewWorkbook(dir), html, "0", "0", "Data", "", "0", "", "1", "1"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Equal(text, File.ReadAllText(html))
        End Using
    End Sub

    <Fact>
    Public Sub ExportXLS2PDFOfTheChosenSheet()
        Dim dir As String = NewDir("xls2pdf")
        Dim pdf As String = Path.Combine(dir, "book.pdf")
        Using plugin As pluginFile.comClass = NewPlugin("ExportXLS2PDF")
            pluginFile.modExportXLS2PDF.RunExportXLS2PDF(Data(NewWorkbook(dir), pdf, "1", "0", "150", "notes", "0", "", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim text As String = PdfText(pdf)
            Assert.Contains("remember", text)
            Assert.DoesNotContain("Alice", text)
        End Using
    End Sub

    <Fact>
    Public Sub SplitXLSWritesEachSheetToItsOwnWorkbook()
        Dim dir As String = NewDir("splitxls")
        Dim book As String = NewWorkbook(dir)
        Using plugin As pluginFile.comClass = NewPlugin("SplitXLS")
            pluginFile.modSplitXLS.RunSplitXLS(Data(book, "ALL", "", dir, "xlsx"), Nothing)
            Directory.CreateDirectory(Path.Combine(dir, "one"))
            pluginFile.modSplitXLS.RunSplitXLS(Data(book, "SPECIFIC", "Data", Path.Combine(dir, "one"), "csv"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using p As New ExcelPackage(New FileInfo(Path.Combine(dir, "Notes.xlsx")))
                Assert.Equal("remember", p.Workbook.Worksheets(1).Cells("A1").Text)
                Assert.Equal(1, p.Workbook.Worksheets.Count)
            End Using
            Assert.True(File.Exists(Path.Combine(dir, "Data.xlsx")))
            Assert.Equal("Name,City,Qty", File.ReadAllLines(Path.Combine(dir, "one", "Data.csv"))(0))
        End Using
    End Sub

    <Fact>
    Public Sub PrintXLSPrintsOneSheetTwoPagesPerSheet()
        Dim dir As String = NewDir("printxls")
        Using plugin As pluginFile.comClass = NewPlugin("PrintXLS")
            pluginFile.modPrintXLS.RunPrintXLS(Data(NewWorkbook(dir), "Notes", "2", "office"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim job As String = PrintJobs("office").Last()
            Assert.Contains("remember", PdfText(job))
            Assert.Contains("number-up=2", File.ReadAllText(job & ".options"))
            ' a sheet the workbook lacks
            pluginFile.modPrintXLS.RunPrintXLS(Data(Path.Combine(dir, "book.xlsx"), "Missing", "1", "office"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("Worksheet [Missing] does not exist", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub PrintPDFFitsToThePaperOnTheDefaultPrinter()
        Dim dir As String = NewDir("printpdf")
        Dim pdf As String = Path.Combine(dir, "book.pdf")
        Using plugin As pluginFile.comClass = NewPlugin("PrintPDF")
            pluginFile.modExportXLS2PDF.RunExportXLS2PDF(Data(NewWorkbook(dir), pdf, "1", "0", "", "", "0", "", ""), Nothing)
            Dim before As Integer = PrintJobs("default").Length
            pluginFile.modPrintPDF.RunPrintPDF(Data(pdf, "Default Printer", "1", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim jobs As String() = PrintJobs("default")
            Assert.Equal(before + 1, jobs.Length)
            Assert.Equal(File.ReadAllBytes(pdf), File.ReadAllBytes(jobs.Last()))
            Assert.Contains("fit-to-page", File.ReadAllText(jobs.Last() & ".options"))
        End Using
    End Sub

    <Fact>
    Public Sub PrintFileRawNeedsTheWindowsSpooler()
        Dim dir As String = NewDir("printfile")
        Dim f As String = Path.Combine(dir, "a.prn")
        File.WriteAllText(f, "raw")
        Using plugin As pluginFile.comClass = NewPlugin("PrintFile")
            pluginFile.modPrintFile.RunPrintFile(Data(f, "", "5", "1"), Nothing)
            ' winspool is Windows' own: the job reaches it and reports it missing
            Assert.True(plugin.RunError)
            Assert.Contains("ERROR in SendBytesToPrinter: winspool.Drv", WorkflowLog())
        End Using
    End Sub

    ' --- PrintFile on a file that no program can print ---

    <Fact>
    Public Sub PrintFileThatNoProgramCanPrintReportsTheError()
        Dim dir As String = NewDir("printfileassoc")
        Dim f As String = Path.Combine(dir, "a.unknownext")
        File.WriteAllText(f, "raw")
        Using plugin As pluginFile.comClass = NewPlugin("PrintFile")
            Dim ex As Exception = Record.Exception(Sub() pluginFile.modPrintFile.RunPrintFile(Data(f, "", "5", "0"), Nothing))
            Assert.True(ex Is Nothing, If(ex Is Nothing, "", ex.ToString()))
            Assert.True(plugin.RunError)
            Assert.Contains("ERROR in PrintFile", WorkflowLog())
        End Using
    End Sub

    <Fact>
    Public Sub PS2PDFConvertsAndDeletesThePostScript()
        Dim dir As String = NewDir("ps2pdf")
        Dim ps As String = Path.Combine(dir, "page.ps"), pdf As String = Path.Combine(dir, "page.pdf")
        File.WriteAllText(ps, "%!PS" & vbLf & "/Helvetica findfont 20 scalefont setfont 72 700 moveto (Hello from PostScript) show showpage" & vbLf)
        Using plugin As pluginFile.comClass = NewPlugin("PS2PDF")
            pluginFile.modPS2PDF.RunPS2PDF(Data(ps, pdf, "", "0", "0", "SAVEONERROR", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Contains("Hello from PostScript", PdfText(pdf))
            Assert.False(File.Exists(ps))
            Assert.False(File.Exists(Path.Combine(dir, "page.log")))
        End Using
    End Sub

    <Fact>
    Public Sub PS2PDFOnBrokenPostScriptKeepsTheSourceAndSavesTheLog()
        Dim dir As String = NewDir("ps2pdferr")
        Dim ps As String = Path.Combine(dir, "bad.ps"), pdf As String = Path.Combine(dir, "bad.pdf")
        File.WriteAllText(ps, "%!PS" & vbLf & "this is not postscript" & vbLf)
        Using plugin As pluginFile.comClass = NewPlugin("PS2PDF")
            pluginFile.modPS2PDF.RunPS2PDF(Data(ps, pdf, "", "0", "0", "SAVEONERROR", "1"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("failed", ErrorMessage(plugin))
            Assert.True(File.Exists(ps))
            Assert.True(File.Exists(Path.Combine(dir, "bad.log")))
        End Using
    End Sub

    ''' <summary>A .docx with two paragraphs around a page break and two content controls.</summary>
    Private Shared Function NewDocument(dir As String) As String
        Dim f As String = Path.Combine(dir, "letter.docx")
        Using doc = WordprocessingDocument.Create(f, WordprocessingDocumentType.Document)
            Dim body As New Body(
                New Paragraph(New Run(New Text("Dear customer,"))),
                New Paragraph(New SdtRun(New SdtProperties(New SdtAlias With {.Val = "Customer"}, New Tag With {.Val = "cust"}, New SdtId With {.Val = 11}),
                                         New SdtContentRun(New Run(New Text("ACME Ltd"))))),
                New Paragraph(New Run(New Break With {.Type = BreakValues.Page}), New Run(New Text("Page two"))),
                New SdtBlock(New SdtProperties(New SdtAlias With {.Val = "Total"}, New Tag With {.Val = "sum"}, New SdtId With {.Val = 12}),
                             New SdtContentBlock(New Paragraph(New Run(New Text("42.50"))))))
            doc.AddMainDocumentPart().Document = New Document(body)
        End Using
        Return f
    End Function

    <Fact>
    Public Sub WordContentControlListAsRowsAndAsOneRow()
        Dim dir As String = NewDir("contentcontrols")
        Dim docx As String = NewDocument(dir)
        Using plugin As pluginFile.comClass = NewPlugin("WordContentControlList")
            pluginFile.modWordContentControlList.RunWordContentControlList(Data(docx, "letter", "fields", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"Customer|ACME Ltd|cust|11", "Total|42.50|sum|12"}, plugin.RecordData.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
            Assert.True(CBool(plugin.SettingsRuntime.Rows(0)("PostRecordData")))
            Assert.Equal("fields", plugin.SettingsRuntime.Rows(0)("RecordDataTableName"))
            pluginFile.modWordContentControlList.RunWordContentControlList(Data(docx, "letter", "fields", "1"), Nothing)
            Assert.Equal("ACME Ltd", plugin.RecordData.Rows(0)("Customer"))
            Assert.Equal("42.50", plugin.RecordData.Rows(0)("Total"))
        End Using
    End Sub

    <Fact>
    Public Sub WordContentControlListAsOneRowWithAnUntitledControl()
        Dim dir As String = NewDir("contentcontrolsuntitled")
        Dim docx As String = Path.Combine(dir, "form.docx")
        Using doc = WordprocessingDocument.Create(docx, WordprocessingDocumentType.Document)
            doc.AddMainDocumentPart().Document = New Document(New Body(New Paragraph(New SdtRun(New SdtProperties(New Tag With {.Val = "ref"}), New SdtContentRun(New Run(New Text("A-17")))))))
        End Using
        Using plugin As pluginFile.comClass = NewPlugin("WordContentControlList")
            pluginFile.modWordContentControlList.RunWordContentControlList(Data(docx, "form", "fields", "1"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("A-17", plugin.RecordData.Rows(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub ExportDOC2PDFOnLandscapeLetterPaper()
        Dim dir As String = NewDir("doc2pdf")
        Dim pdf As String = Path.Combine(dir, "out", "letter.pdf")
        Using plugin As pluginFile.comClass = NewPlugin("ExportDOC2PDF")
            Dim ex As Exception = Record.Exception(Sub() pluginFile.modExportDOC2PDF.RunExportDOC2PDF(Data(NewDocument(dir), pdf, "1", "1", "0", "PRINT", "2", "2", "LANDSCAPE", "wdPaperLetter", "0", "[Default]"), Nothing))
            ' The job ends with OleMessageFilter.Revoke, a call into Windows' ole32, which Mono lacks.
            Assert.True(ex Is Nothing OrElse TypeOf ex Is DllNotFoundException, If(ex Is Nothing, "", ex.ToString()))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using doc = PdfDocument.Open(pdf)
                Assert.Equal(1, doc.NumberOfPages)
                Assert.Contains("Page two", doc.GetPage(1).Text)
                Assert.Equal(792, doc.GetPage(1).Width, 0)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ExcelRunMacroSavesTheWorkbookUnderTheNewName()
        Dim dir As String = NewDir("excelmacro")
        Dim book As String = NewWorkbook(dir)
        Dim target As String = Path.Combine(dir, "out", "saved.xlsx")
        Using plugin As pluginFile.comClass = NewPlugin("ExcelRunMacro")
            pluginFile.modExcelRunMacro.ExcelRunMacro(Data(book, target, "0", "1", "", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal(File.ReadAllBytes(book), File.ReadAllBytes(target))
            ' overwrite on: the existing target is replaced
            File.WriteAllText(target, "older")
            pluginFile.modExcelRunMacro.ExcelRunMacro(Data(book, target, "1", "1", "", ""), Nothing)
            Assert.Equal(File.ReadAllBytes(book), File.ReadAllBytes(target))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

End Class
