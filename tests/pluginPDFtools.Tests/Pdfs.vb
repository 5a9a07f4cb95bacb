Imports System.Diagnostics
Imports System.Drawing
Imports System.IO
Imports System.Text

''' <summary>Small PDFs written byte by byte (Helvetica text, optionally a text field or an RGB picture) and ways to look into results.</summary>
Friend Module Pdfs

    ''' <summary>One A4 page per text (36 pt at the top left); field puts a text field on page 1, picture a 64x64 RGB image on every page.</summary>
    Friend Function MakePdf(file As String, texts As String(), Optional field As String = Nothing, Optional picture As Boolean = False) As String
        Dim objects As New List(Of Byte())
        Dim n As Integer = texts.Length
        Dim fieldObj As Integer = 4 + 2 * n, imageObj As Integer = fieldObj + If(field Is Nothing, 0, 1)
        Dim form As String = If(field Is Nothing, "", $" /AcroForm << /Fields [{fieldObj} 0 R] /DA (/Helv 0 Tf 0 g) /DR << /Font << /Helv 3 0 R >> >> >>")
        objects.Add(Latin($"<< /Type /Catalog /Pages 2 0 R{form} >>"))
        objects.Add(Latin($"<< /Type /Pages /Count {n} /Kids [{String.Join(" ", Enumerable.Range(0, n).Select(Function(i) $"{4 + 2 * i} 0 R"))}] >>"))
        objects.Add(Latin("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"))
        For i As Integer = 0 To n - 1
            Dim resources As String = "/Font << /F1 3 0 R >>" & If(picture, $" /XObject << /Im1 {imageObj} 0 R >>", "")
            Dim annots As String = If(field IsNot Nothing AndAlso i = 0, $" /Annots [{fieldObj} 0 R]", "")
            objects.Add(Latin($"<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << {resources} >> /Contents {5 + 2 * i} 0 R{annots} >>"))
            Dim content As String = $"BT /F1 36 Tf 72 740 Td ({texts(i).Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")}) Tj ET" & If(picture, " q 200 0 0 200 72 300 cm /Im1 Do Q", "")
            objects.Add(Stream("", Latin(content)))
        Next
        If field IsNot Nothing Then objects.Add(Latin($"<< /Type /Annot /Subtype /Widget /FT /Tx /T ({field}) /V () /Rect [72 600 400 630] /P 4 0 R /F 4 /DA (/Helv 12 Tf 0 g) >>"))
        If picture Then
            Dim raw(64 * 64 * 3 - 1) As Byte
            For p As Integer = 0 To 64 * 64 - 1
                raw(p * 3) = CByte((p Mod 64) * 4) : raw(p * 3 + 1) = CByte((p \ 64) * 4) : raw(p * 3 + 2) = 128
            Next
            objects.Add(Stream("/Type /XObject /Subtype /Image /Width 64 /Height 64 /ColorSpace /DeviceRGB /BitsPerComponent 8", raw))
        End If
        Using out As New MemoryStream
            Dim offsets As New List(Of Long)
            Dim head As Byte() = Latin("%PDF-1.4" & vbLf)
            out.Write(head, 0, head.Length)
            For i As Integer = 0 To objects.Count - 1
                offsets.Add(out.Position)
                Dim body As Byte() = Latin($"{i + 1} 0 obj" & vbLf).Concat(objects(i)).Concat(Latin(vbLf & "endobj" & vbLf)).ToArray()
                out.Write(body, 0, body.Length)
            Next
            Dim xref As Long = out.Position
            Dim table As New StringBuilder($"xref{vbLf}0 {objects.Count + 1}{vbLf}0000000000 65535 f {vbLf}")
            For Each o As Long In offsets
                table.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            table.Append($"trailer{vbLf}<< /Size {objects.Count + 1} /Root 1 0 R >>{vbLf}startxref{vbLf}{xref}{vbLf}%%EOF{vbLf}")
            Dim tail As Byte() = Latin(table.ToString())
            out.Write(tail, 0, tail.Length)
            IO.File.WriteAllBytes(file, out.ToArray())
        End Using
        Return file
    End Function

    Private Function Latin(text As String) As Byte()
        Return Encoding.GetEncoding(28591).GetBytes(text)
    End Function

    Private Function Stream(dictionary As String, data As Byte()) As Byte()
        Return Latin($"<< {dictionary} /Length {data.Length} >>{vbLf}stream{vbLf}").Concat(data).Concat(Latin(vbLf & "endstream")).ToArray()
    End Function

    ''' <summary>The text of each page, white space left out.</summary>
    Friend Function PageTexts(file As String, Optional password As String = "") As String()
        Using doc = UglyToad.PdfPig.PdfDocument.Open(file, New UglyToad.PdfPig.ParsingOptions With {.Password = password})
            Return doc.GetPages().Select(Function(p) String.Concat(p.Letters.Select(Function(l) l.Value).Where(Function(c) c.Trim() <> ""))).ToArray()
        End Using
    End Function

    Friend Function PageCount(file As String) As Integer
        Return PageTexts(file).Length
    End Function

    ''' <summary>Page pageNo as a picture, by Ghostscript.</summary>
    Friend Function Render(file As String, pageNo As Integer, dpi As Integer) As Bitmap
        Dim png As String = file & "." & pageNo.ToString & ".png"
        Using p As Process = Process.Start(New ProcessStartInfo("gs", $"-q -dNOPAUSE -dBATCH -dSAFER -sDEVICE=png16m -r{dpi} -dFirstPage={pageNo} -dLastPage={pageNo} ""-sOutputFile={png}"" ""{file}""") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Return New Bitmap(New MemoryStream(IO.File.ReadAllBytes(png)))
    End Function

    ''' <summary>The text of the barcode found on a page, or Nothing.</summary>
    Friend Function ReadBarcode(file As String, pageNo As Integer) As String
        Dim result = New ZXing.BarcodeReader With {.Options = New ZXing.Common.DecodingOptions With {.TryHarder = True}}.Decode(Render(file, pageNo, 150))
        Return result?.Text
    End Function

    ''' <summary>A number from the encryption dictionary of a file without an open password (e.g. "V", "Length", "P"); NaN where the entry is missing.</summary>
    Friend Function EncryptEntry(file As String, name As String) As Double
        Using doc = UglyToad.PdfPig.PdfDocument.Open(file)
            Dim reference = DirectCast(doc.Structure.Trailer.EncryptionToken, UglyToad.PdfPig.Tokens.IndirectReferenceToken).Data
            Dim encrypt = DirectCast(doc.Structure.GetObject(reference).Data, UglyToad.PdfPig.Tokens.DictionaryToken)
            Dim value As UglyToad.PdfPig.Tokens.NumericToken = Nothing
            Return If(encrypt.TryGet(UglyToad.PdfPig.Tokens.NameToken.Create(name), value), value.Double, Double.NaN)
        End Using
    End Function

    ''' <summary>Whether the file's viewer preferences set the named flag (e.g. "HideMenubar") to true.</summary>
    Friend Function ViewerPreference(file As String, name As String) As Boolean
        Using doc = UglyToad.PdfPig.PdfDocument.Open(file)
            Dim preferences As UglyToad.PdfPig.Tokens.IToken = Nothing
            If Not doc.Structure.Catalog.CatalogDictionary.TryGet(UglyToad.PdfPig.Tokens.NameToken.Create("ViewerPreferences"), preferences) Then Return False
            If TypeOf preferences Is UglyToad.PdfPig.Tokens.IndirectReferenceToken Then preferences = doc.Structure.GetObject(DirectCast(preferences, UglyToad.PdfPig.Tokens.IndirectReferenceToken).Data).Data
            Dim value As UglyToad.PdfPig.Tokens.BooleanToken = Nothing
            Return DirectCast(preferences, UglyToad.PdfPig.Tokens.DictionaryToken).TryGet(UglyToad.PdfPig.Tokens.NameToken.Create(name), value) AndAlso value.Data
        End Using
    End Function

End Module
