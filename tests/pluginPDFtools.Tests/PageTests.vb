Imports System.IO
Imports Xunit
Imports pluginPDFtools

''' <summary>
''' The page jobs, each through the module function Execute calls once the licence check has passed, on PDFs
''' the tests write (Pdfs.MakePdf) and read back with PdfPig.
''' </summary>
Public Class PageTests

    <Fact>
    Public Sub GetNumPagesSavesTheCountToAVariable()
        Dim dir As String = NewDir("numpages")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two", "Three"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_GetNumPages")
            modPDFGetNumPages.RunPDFGetNumPages(Data(source, ""), Data(source, "<Pages>"))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("3", Variable(plugin, "Pages"))
        End Using
    End Sub

    <Fact>
    Public Sub AMissingInputFileIsAnError()
        Dim dir As String = NewDir("missing")
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_ExtractPages")
            modPDFExtractPages.RunPDFExtractPages(Data(Path.Combine(dir, "none.pdf"), Path.Combine(dir, "out.pdf"), "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("PDF_ExtractPages: FileNotFound", ErrorMessage(plugin))
            Assert.Empty(Directory.GetFiles(dir))
        End Using
    End Sub

    <Fact>
    Public Sub GetNumPagesOfAFileThatDoesNotLoadIsAnError()
        Dim dir As String = NewDir("numpages-missing")
        Dim source As String = Path.Combine(dir, "none.pdf")
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_GetNumPages")
            modPDFGetNumPages.RunPDFGetNumPages(Data(source, ""), Data(source, "<Pages>"))
            Assert.True(plugin.RunError)
            Assert.Contains("FileNotFound", ErrorMessage(plugin))
            Assert.Empty(plugin.UpdatedVariables.Rows)
        End Using
    End Sub

    <Fact>
    Public Sub ExtractPagesOfAPageBeyondTheLastIsAnError()
        Dim dir As String = NewDir("extract-beyond")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two", "Three"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_ExtractPages")
            modPDFExtractPages.RunPDFExtractPages(Data(source, Path.Combine(dir, "page.pdf"), "5"), Nothing)
            Assert.True(plugin.RunError)
            Assert.False(File.Exists(Path.Combine(dir, "page_5.pdf")))
        End Using
    End Sub

    <Fact>
    Public Sub SplitPagesWritesFilesOfNPages()
        Dim dir As String = NewDir("split")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two", "Three", "Four", "Five"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_SplitPages")
            modPDFSplitPages.RunPDFSplitPages(Data(source, Path.Combine(dir, "part.pdf"), "2"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"One", "Two"}, PageTexts(Path.Combine(dir, "part_1-2.pdf")))
            Assert.Equal({"Three", "Four"}, PageTexts(Path.Combine(dir, "part_3-4.pdf")))
            Assert.Equal({"Five"}, PageTexts(Path.Combine(dir, "part_5.pdf")))
        End Using
    End Sub

    <Fact>
    Public Sub SplitPagesWithoutAnOutputPathWritesOnePageFilesBesideTheSource()
        Dim dir As String = NewDir("split-nooutput")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_SplitPages")
            modPDFSplitPages.RunPDFSplitPages(Data(source, "", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"One"}, PageTexts(Path.Combine(dir, "a_1.pdf")))
            Assert.Equal({"Two"}, PageTexts(Path.Combine(dir, "a_2.pdf")))
        End Using
    End Sub

    <Fact>
    Public Sub MergeFilesAppendsTheListedFilesAndSkipsMissingOnes()
        Dim dir As String = NewDir("merge")
        Dim a As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two"})
        Dim b As String = MakePdf(Path.Combine(dir, "b.pdf"), {"Three"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_MergeFiles")
            modPDFMergeFiles.RunPDFMergeFilesNEW(Data(a & vbCrLf & Path.Combine(dir, "none.pdf") & vbCrLf & b, Path.Combine(dir, "all.pdf")), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"One", "Two", "Three"}, PageTexts(Path.Combine(dir, "all.pdf")))
            Assert.Contains("none.pdf] not found", WorkflowLog())
        End Using
    End Sub

    <Fact>
    Public Sub ExtractPagesWritesOneFilePerListedPage()
        Dim dir As String = NewDir("extract")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two", "Three"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_ExtractPages")
            modPDFExtractPages.RunPDFExtractPages(Data(source, Path.Combine(dir, "page.pdf"), "1,3"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"One"}, PageTexts(Path.Combine(dir, "page_1.pdf")))
            Assert.Equal({"Three"}, PageTexts(Path.Combine(dir, "page_3.pdf")))
            Assert.False(File.Exists(Path.Combine(dir, "page_2.pdf")))
        End Using
    End Sub

    <Fact>
    Public Sub ReversePagesWritesTheOutputOrReplacesTheSource()
        Dim dir As String = NewDir("reverse")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two", "Three"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_ReversePages")
            modPDFReverse.RunPDFReverse(Data(source, Path.Combine(dir, "b.pdf")), Nothing)
            Assert.Equal({"Three", "Two", "One"}, PageTexts(Path.Combine(dir, "b.pdf")))
            Assert.Equal({"One", "Two", "Three"}, PageTexts(source))
            ' no output file: the source itself is reversed
            modPDFReverse.RunPDFReverse(Data(source, ""), Nothing)
            Assert.Equal({"Three", "Two", "One"}, PageTexts(source))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub RemovePagesLeavesOutTheListedPages()
        Dim dir As String = NewDir("remove")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two", "Three", "Four"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_RemovePages")
            modPDFRemovePages.RunPDFRemovePages(Data(source, Path.Combine(dir, "b.pdf"), "2, 4"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"One", "Three"}, PageTexts(Path.Combine(dir, "b.pdf")))
            ' a page list that is not numbers is refused and writes nothing
            modPDFRemovePages.RunPDFRemovePages(Data(source, Path.Combine(dir, "c.pdf"), "two"), Nothing)
            Assert.True(plugin.RunError)
            Assert.False(File.Exists(Path.Combine(dir, "c.pdf")))
        End Using
    End Sub

    <Fact>
    Public Sub CropPageSetsTheCropBoxOrRendersTheCroppedPart()
        Dim dir As String = NewDir("crop")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_CropPage")
            modPDFCropPage.RunPDFCropPage(Data(source, Path.Combine(dir, "crop.pdf"), "2", "Left 50%", "crop", "MediaBox", "", "", "", ""), Nothing)
            modPDFCropPage.RunPDFCropPage(Data(source, Path.Combine(dir, "bitmap.pdf"), "1", "Top 25%", "bitmap", "MediaBox", "", "", "", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using doc = UglyToad.PdfPig.PdfDocument.Open(Path.Combine(dir, "crop.pdf"))
                Assert.Equal(1, doc.NumberOfPages)
                Assert.Equal("Two", String.Concat(doc.GetPage(1).Letters.Select(Function(l) l.Value)))
                Assert.Equal(297.5, doc.GetPage(1).CropBox.Bounds.Width, 1)
            End Using
            Using doc = UglyToad.PdfPig.PdfDocument.Open(Path.Combine(dir, "bitmap.pdf"))
                Assert.Equal(595, doc.GetPage(1).Width, 1)
                Assert.Equal(210.5, doc.GetPage(1).Height, 1)
                Assert.Single(doc.GetPage(1).GetImages())
                Assert.Empty(doc.GetPage(1).Letters)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AddBookmarksPutsOneBookmarkPerPageUnderTheTitle()
        Dim dir As String = NewDir("bookmarks")
        Dim source As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_AddBookmarks")
            modPDFAddBookmarks.RunPDFAddBookmarks(Data(source, Path.Combine(dir, "b.pdf"), "Contents", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim doc = PdfSharp.Pdf.IO.PdfReader.Open(Path.Combine(dir, "b.pdf"), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            Dim root As PdfSharp.Pdf.PdfOutline = doc.Outlines.Single()
            Assert.Equal("Contents", root.Title)
            Assert.Equal({"Page 1", "Page 2"}, root.Outlines.Select(Function(b) b.Title).ToArray())
            Assert.Same(doc.Pages(1), root.Outlines(1).DestinationPage)
        End Using
    End Sub

    <Fact>
    Public Sub CreatePdfFromTextBreaksLinesAndPages()
        Dim dir As String = NewDir("fromtext")
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_CreatePdfFromText")
            modPDFCreatePdfFromText.RunPDFCreatePdfFromText(Data(Path.Combine(dir, "t.pdf"), "A4", "PORTRAIT", "Alpha}%{Bravo" & vbFormFeed & "Charlie", "TEXT", "", "Helvetica", "12", "10"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"AlphaBravo", "Charlie"}, PageTexts(Path.Combine(dir, "t.pdf")))
            ' margins that leave no room are refused
            modPDFCreatePdfFromText.RunPDFCreatePdfFromText(Data(Path.Combine(dir, "u.pdf"), "A6", "PORTRAIT", "Alpha", "TEXT", "", "Helvetica", "12", "60"), Nothing)
            Assert.Contains("Area too small", ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "u.pdf")))
        End Using
    End Sub

    <Fact>
    Public Sub CompareFilesWithAFileThatDoesNotLoadIsAnError()
        Dim dir As String = NewDir("compare-missing")
        Dim a As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_CompareFiles")
            modPDFCompareFiles.RunPDFCompareFiles(Data(a, Path.Combine(dir, "none.pdf"), Path.Combine(dir, "diff.txt"), "0", "0"), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("none.pdf", ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "diff.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub CompareFilesListsTheLinesThatDiffer()
        Dim dir As String = NewDir("compare")
        Dim a As String = MakePdf(Path.Combine(dir, "a.pdf"), {"One", "Two", "Three"})
        Dim b As String = MakePdf(Path.Combine(dir, "b.pdf"), {"One", "Deux", "Three"})
        Using plugin As pluginPDFtools.comClass = NewPlugin("PDF_CompareFiles")
            modPDFCompareFiles.RunPDFCompareFiles(Data(a, b, Path.Combine(dir, "diff.txt"), "0", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim diff As String = File.ReadAllText(Path.Combine(dir, "diff.txt"))
            Assert.Contains(":Two", diff)
            Assert.Contains(":Deux", diff)
            Assert.DoesNotContain("Three", diff)
            Assert.Contains("1 difference was found", WorkflowLog())
        End Using
    End Sub

End Class
