' Stand-in helpers for the GdPicture.NET 14 stand-in: fonts for PDFsharp found through fontconfig, whole Flate streams, and outside programs (gs) run to the end.
Imports System.Diagnostics
Imports PdfSharp.Fonts

Namespace GdPicture14

    ''' <summary>Resolves font families to TrueType files with fc-match, since PDFsharp finds no system fonts here.</summary>
    Friend Class FontFiles
        Implements IFontResolver

        Private Shared ReadOnly Files As New Dictionary(Of String, String)

        Friend Shared Sub Register()
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New FontFiles
        End Sub

        Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Dim key As String = $"{familyName}:{If(bold, "bold", "regular")}:{If(italic, "italic", "roman")}"
            SyncLock Files
                If Not Files.ContainsKey(key) Then
                    Dim file As String = Tools.Run("fc-match", $"-f ""%{{file}}"" ""{familyName}:weight={If(bold, 200, 80)}:slant={If(italic, 100, 0)}:fontformat=TrueType""").Trim()
                    If Not file.EndsWith(".ttf", StringComparison.OrdinalIgnoreCase) Then file = Tools.Run("fc-match", "-f ""%{file}"" ""sans-serif:fontformat=TrueType""").Trim()
                    Files(key) = file
                End If
                Return New FontResolverInfo(Files(key))
            End SyncLock
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            Return IO.File.ReadAllBytes(faceName)
        End Function
    End Class

    Friend Module Tools

        ''' <summary>zlib data (RFC 1950) written by DeflateStream, which is complete under Mono only once closed.</summary>
        Friend Function Zlib(ByVal data As Byte()) As Byte()
            Dim ms As New IO.MemoryStream
            ms.WriteByte(&H78) : ms.WriteByte(&H9C)
            Using z As New IO.Compression.DeflateStream(ms, IO.Compression.CompressionLevel.Optimal, True)
                z.Write(data, 0, data.Length)
            End Using
            Dim a As UInteger = 1, b As UInteger = 0
            For Each x As Byte In data
                a = (a + x) Mod 65521UI : b = (b + a) Mod 65521UI
            Next
            For Each shift As Integer In {24, 16, 8, 0}
                ms.WriteByte(CByte((((b << 16) Or a) >> shift) And &HFFUI))
            Next
            Return ms.ToArray()
        End Function

        ''' <summary>PDFsharp leaves its Flate streams unfinished under Mono (it reads them before the DeflateStream is
        ''' closed): every Flate stream of a saved file is decoded and written again, whole.</summary>
        Friend Function RepairFlate(ByVal pdf As Byte(), ByVal password As String) As Byte()
            Dim doc = PdfSharp.Pdf.IO.PdfReader.Open(New IO.MemoryStream(pdf), password, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Modify)
            doc.Options.NoCompression = True
            For Each o As PdfSharp.Pdf.PdfObject In doc.Internals.GetAllObjects()
                Dim d As PdfSharp.Pdf.PdfDictionary = TryCast(o, PdfSharp.Pdf.PdfDictionary)
                If d IsNot Nothing AndAlso d.Stream IsNot Nothing AndAlso d.Elements.GetName("/Filter") = "/FlateDecode" Then
                    d.Stream.Value = Zlib(d.Stream.UnfilteredValue)
                    d.Elements.Remove("/DecodeParms")
                End If
            Next
            Dim ms As New IO.MemoryStream
            doc.Save(ms, False)
            Return ms.ToArray()
        End Function
        ''' <summary>Runs a program and returns what it wrote; a non-zero exit code throws with its error output.</summary>
        Friend Function Run(ByVal program As String, ByVal arguments As String) As String
            Dim psi As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
            Using p As Process = Process.Start(psi)
                Dim errors = p.StandardError.ReadToEndAsync()
                Dim output As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New InvalidOperationException($"{program} failed ({p.ExitCode}): {errors.Result}")
                Return output
            End Using
        End Function
    End Module

End Namespace
