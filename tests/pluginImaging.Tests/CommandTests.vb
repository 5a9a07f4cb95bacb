Imports System.Drawing
Imports System.IO
Imports Xunit
Imports pluginImaging

''' <summary>
''' One run per command through the module function Execute calls once the licence check has passed, on
''' pictures (and a PDF) the tests draw; OCR runs Debian's tesseract, PDF pages are rendered by gs.
''' </summary>
Public Class CommandTests

    Private Shared Function Picture(file As String, width As Integer, height As Integer, fill As Color, Optional text As String = Nothing) As String
        Using bmp As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(fill)
                If text IsNot Nothing Then
                    Using f As New Font("DejaVu Sans", 40, FontStyle.Bold, GraphicsUnit.Pixel)
                        g.DrawString(text, f, Brushes.Black, 20, 20)
                    End Using
                End If
            End Using
            bmp.Save(file, If(file.EndsWith(".jpg"), Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Png))
        End Using
        Return file
    End Function

    ''' <summary>The convert options, all off: Data(1) source, Data(2) output, Data(11) quality, Data(13) "0" = built-in PDF reading.</summary>
    Private Shared Function ConvertArgs(source As String, output As String) As String()
        Dim args As String() = Enumerable.Repeat("", 24).ToArray()
        args(1) = source : args(2) = output
        For Each i As Integer In {3, 5, 7, 9, 12, 13, 19, 20, 22}
            args(i) = "0"
        Next
        Return args
    End Function

    <Fact>
    Public Sub CMYK2CompositeCombinesTheSeparationsAndResizes()
        Dim dir As String = NewDir("cmyk")
        Dim c As String = Picture(Path.Combine(dir, "c.png"), 40, 20, Color.Black)
        Dim m As String = Picture(Path.Combine(dir, "m.png"), 40, 20, Color.White)
        Dim y As String = Picture(Path.Combine(dir, "y.png"), 40, 20, Color.Black)
        Dim k As String = Picture(Path.Combine(dir, "k.png"), 40, 20, Color.White)
        Using plugin As pluginImaging.comClass = NewPlugin("CMYK2Composite")
            modCMYK2Composite.RunCMYK2Composite(Data(c, m, y, k, Path.Combine(dir, "rgb.png"), "PERCENTAGE", "50", "", ""), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using result As New Bitmap(Path.Combine(dir, "rgb.png"))
                Assert.Equal(New Size(20, 10), result.Size)
                Assert.Equal(Color.FromArgb(0, 255, 0).ToArgb, result.GetPixel(10, 5).ToArgb)
            End Using
            ' a missing separation ends the run without output
            modCMYK2Composite.RunCMYK2Composite(Data(c, Path.Combine(dir, "none.png"), y, k, Path.Combine(dir, "rgb2.png"), "", "", "", ""), Nothing)
            Assert.True(plugin.RunError)
            Assert.Contains("FileNotFound", ErrorMessage(plugin))
            Assert.False(File.Exists(Path.Combine(dir, "rgb2.png")))
        End Using
    End Sub

    <Fact>
    Public Sub SimpleImageConvertResizesSetsDpiCropsAndRotates()
        Dim dir As String = NewDir("convert")
        Dim source As String = Picture(Path.Combine(dir, "a.png"), 400, 200, Color.Blue)
        Using plugin As pluginImaging.comClass = NewPlugin("SimpleImageConvert")
            Dim args As String() = ConvertArgs(source, Path.Combine(dir, "b.jpg"))
            args(3) = "1" : args(4) = "200" : args(12) = "1" : args(7) = "1" : args(8) = "150" : args(11) = "80"
            modSimpleImageConvert.RunSimpleImageConvert(args, Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using result As New Bitmap(Path.Combine(dir, "b.jpg"))
                Assert.Equal(New Size(200, 100), result.Size)
                Assert.Equal(150.0F, result.HorizontalResolution)
            End Using
            args = ConvertArgs(source, Path.Combine(dir, "c.bmp"))
            args(15) = "0" : args(16) = "0" : args(17) = "100" : args(18) = "50" : args(23) = "90FlipNone"
            modSimpleImageConvert.RunSimpleImageConvert(args, Nothing)
            Using result As New Bitmap(Path.Combine(dir, "c.bmp"))
                Assert.Equal(New Size(50, 100), result.Size)
            End Using
            ' the same from a JPEG that states no resolution (JFIF density units 0)
            Dim jpeg As Byte() = File.ReadAllBytes(Picture(Path.Combine(dir, "a.jpg"), 400, 200, Color.Blue))
            jpeg(13) = 0
            File.WriteAllBytes(Path.Combine(dir, "a.jpg"), jpeg)
            args(1) = Path.Combine(dir, "a.jpg") : args(2) = Path.Combine(dir, "e.bmp")
            modSimpleImageConvert.RunSimpleImageConvert(args, Nothing)
            Using result As New Bitmap(Path.Combine(dir, "e.bmp"))
                Assert.Equal(New Size(50, 100), result.Size)
            End Using
            ' a crop past the image's edge is skipped; the image is still rotated
            args(15) = "300" : args(17) = "200" : args(2) = Path.Combine(dir, "f.bmp")
            modSimpleImageConvert.RunSimpleImageConvert(args, Nothing)
            Using result As New Bitmap(Path.Combine(dir, "f.bmp"))
                Assert.Equal(New Size(200, 400), result.Size)
            End Using
            ' an output type it cannot write is an error
            modSimpleImageConvert.RunSimpleImageConvert(ConvertArgs(source, Path.Combine(dir, "d.xyz")), Nothing)
            Assert.Contains("Unsupported output file format [.XYZ]", ErrorMessage(plugin))
        End Using
    End Sub

    <Fact>
    Public Sub SimpleImageConvertRendersEachPdfPageBuiltInOrWithGhostscript()
        Dim dir As String = NewDir("convertpdf")
        Dim pdf As String = Path.Combine(dir, "doc.pdf")
        Dim doc As New PdfSharp.Pdf.PdfDocument
        doc.AddPage() : doc.AddPage()
        doc.Save(pdf)
        Using plugin As pluginImaging.comClass = NewPlugin("SimpleImageConvert")
            Dim args As String() = ConvertArgs(pdf, Path.Combine(dir, "page.png"))
            args(7) = "1" : args(8) = "36"
            modSimpleImageConvert.RunSimpleImageConvert(args, Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using page As New Bitmap(Path.Combine(dir, "page_2.png"))
                Assert.Equal(New Size(298, 421), page.Size)
            End Using
            args = ConvertArgs(pdf & ":1", Path.Combine(dir, "gs.png"))
            args(7) = "1" : args(8) = "36" : args(13) = "1"
            modSimpleImageConvert.RunSimpleImageConvert(args, Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using page As New Bitmap(Path.Combine(dir, "gs.png"))
                Assert.Equal(New Size(298, 421), page.Size)
            End Using
            ' an output named without a folder lands in the working folder
            Dim current As String = Environment.CurrentDirectory
            Try
                Environment.CurrentDirectory = dir
                modSimpleImageConvert.RunSimpleImageConvert(ConvertArgs(pdf, "bare.png"), Nothing)
            Finally
                Environment.CurrentDirectory = current
            End Try
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.True(File.Exists(Path.Combine(dir, "bare_2.png")))
        End Using
    End Sub

    <Fact>
    Public Sub WriteIPTCSetsATagThatReadIPTCReadsBack()
        Dim dir As String = NewDir("iptc")
        Dim source As String = Picture(Path.Combine(dir, "a.jpg"), 60, 40, Color.Green)
        Using plugin As pluginImaging.comClass = NewPlugin("WriteIPTC")
            modWriteIPTC.RunWriteIPTC(Data(source, "IPTCTagCaption", "Harbour at dusk", "0", Path.Combine(dir, "b.jpg"), "90"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            pluginImaging.modCommon.gCommandName = "ReadIPTC"
            modReadIPTC.RunReadIPTC(Data(Path.Combine(dir, "b.jpg"), "IPTCTagCaption", "", "0"), Data("", "", "<Caption>", ""))
            Assert.Equal("Harbour at dusk", Variable(plugin, "Caption"))
            ' in place, a second tag joins the first; read all lists both
            pluginImaging.modCommon.gCommandName = "WriteIPTC"
            modWriteIPTC.RunWriteIPTC(Data(Path.Combine(dir, "b.jpg"), "IPTCTagCity", "Bergen", "1", "", ""), Nothing)
            modReadIPTC.RunReadIPTC(Data(Path.Combine(dir, "b.jpg"), "", "", "1"), Data("", "", "<All>", ""))
            Assert.Contains("IPTCTagCaption=Harbour at dusk" & vbCrLf, Variable(plugin, "All"))
            Assert.Contains("IPTCTagCity=Bergen" & vbCrLf, Variable(plugin, "All"))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            ' a tag name IPTC does not have is an error
            modWriteIPTC.RunWriteIPTC(Data(source, "IPTCTagColour", "red", "0", Path.Combine(dir, "c.jpg"), ""), Nothing)
            Assert.True(plugin.RunError)
            Assert.False(File.Exists(Path.Combine(dir, "c.jpg")))
            ' in place on a type it cannot write is an error and leaves the source as it was
            Dim png As String = Picture(Path.Combine(dir, "a.png"), 60, 40, Color.Green)
            Dim before As Byte() = File.ReadAllBytes(png)
            pluginImaging.modCommon.gError = False
            modWriteIPTC.RunWriteIPTC(Data(png, "IPTCTagCity", "Bergen", "1", "", ""), Nothing)
            Assert.Equal(before, File.ReadAllBytes(png))
            Assert.True(plugin.RunError)
        End Using
    End Sub

    <Fact>
    Public Sub OCRReadsTheWordsOfAPicture()
        Dim dir As String = NewDir("ocr")
        Dim source As String = Picture(Path.Combine(dir, "scan.png"), 500, 100, Color.White, "HELLO WORLD")
        Using plugin As pluginImaging.comClass = NewPlugin("OCR")
            modOCR.RunOCR(Data(source, "eng", "1", "", "1", Path.Combine(dir, "scan.txt")), Data(source, "eng", "1", "<Text>", "1", Path.Combine(dir, "scan.txt")))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("HELLO WORLD", Variable(plugin, "Text").Trim())
            Assert.Equal("HELLO WORLD", File.ReadAllText(Path.Combine(dir, "scan.txt")).Trim())
            Assert.Contains("confidence-level", WorkflowLog())
        End Using
    End Sub

End Class
