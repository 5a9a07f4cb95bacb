Imports System.Drawing
Imports System.IO
Imports Xunit

''' <summary>ReadEXIF, PhotoshopAutomation and InDesignAutomation on images and documents the tests make.</summary>
Public Class ImagingTests

    ''' <summary>One TIFF directory (little endian, or big endian with mm) at offset start; values longer than 4 bytes follow it.</summary>
    Private Shared Function Ifd(start As Integer, entries As (Tag As UShort, Type As UShort, Count As Integer, Value As Byte())(), Optional mm As Boolean = False) As Byte()
        Dim n = Function(b As Byte()) If(mm, b.Reverse().ToArray(), b)
        Dim dataAt As Integer = start + 2 + entries.Length * 12 + 4
        Using ms As New MemoryStream, w As New BinaryWriter(ms), extra As New MemoryStream
            w.Write(n(BitConverter.GetBytes(CUShort(entries.Length))))
            For Each e In entries
                w.Write(n(BitConverter.GetBytes(e.Tag))) : w.Write(n(BitConverter.GetBytes(e.Type))) : w.Write(n(BitConverter.GetBytes(e.Count)))
                If e.Value.Length <= 4 Then
                    w.Write(e.Value.Concat(New Byte(3 - e.Value.Length) {}).ToArray())
                Else
                    w.Write(n(BitConverter.GetBytes(dataAt + CInt(extra.Length)))) : extra.Write(e.Value, 0, e.Value.Length)
                End If
            Next
            w.Write(0)
            extra.WriteTo(ms)
            Return ms.ToArray()
        End Using
    End Function

    Private Shared Function Ascii(text As String) As (UShort, UShort, Integer, Byte())
        Return (0US, 2US, text.Length + 1, System.Text.Encoding.ASCII.GetBytes(text & ChrW(0)))
    End Function

    ''' <summary>A small JPEG with an EXIF block: artist, maker, orientation, and in the EXIF directory ISO, F-number, date taken, flash.</summary>
    Private Shared Sub MakePhoto(photo As String, Optional mm As Boolean = False)
        Dim n = Function(b As Byte()) If(mm, b.Reverse().ToArray(), b)
        Dim jpeg As Byte()
        Using bmp As New Bitmap(40, 30), ms As New MemoryStream
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.SteelBlue)
            End Using
            bmp.Save(ms, Imaging.ImageFormat.Jpeg) : jpeg = ms.ToArray()
        End Using
        Dim artist = Ascii("Ann Photographer"), make = Ascii("TestCam"), taken = Ascii("2026:03:01 10:20:30")
        Dim exifIfd As Byte()
        Dim ifd0Entries = {(&H10FUS, 2US, make.Item3, make.Item4), (&H112US, 3US, 1, n(BitConverter.GetBytes(6US))), (&H13BUS, 2US, artist.Item3, artist.Item4), (&H8769US, 4US, 1, BitConverter.GetBytes(0))}
        Dim ifd0 As Byte() = Ifd(8, ifd0Entries, mm)
        Dim exifAt As Integer = 8 + ifd0.Length
        ifd0Entries(3) = (&H8769US, 4US, 1, n(BitConverter.GetBytes(exifAt)))
        ifd0 = Ifd(8, ifd0Entries, mm)
        exifIfd = Ifd(exifAt, {(&H829DUS, 5US, 1, n(BitConverter.GetBytes(28)).Concat(n(BitConverter.GetBytes(10))).ToArray()), (&H8827US, 3US, 1, n(BitConverter.GetBytes(200US))),
                               (&H9003US, 2US, taken.Item3, taken.Item4), (&H9209US, 3US, 1, n(BitConverter.GetBytes(1US)))}, mm)
        Dim tiff As Byte() = If(mm, New Byte() {&H4D, &H4D, 0, &H2A, 0, 0, 0, 8}, New Byte() {&H49, &H49, &H2A, 0, 8, 0, 0, 0})
        Dim app1 As Byte() = System.Text.Encoding.ASCII.GetBytes("Exif" & ChrW(0) & ChrW(0)).Concat(tiff).Concat(ifd0).Concat(exifIfd).ToArray()
        Dim length As Integer = app1.Length + 2
        File.WriteAllBytes(photo, jpeg.Take(2).Concat({&HFF, &HE1, CByte(length >> 8), CByte(length And &HFF)}).Concat(app1).Concat(jpeg.Skip(2)).ToArray())
    End Sub

    <Fact>
    Public Sub ReadEXIFReadsOneTagOrAll()
        Dim dir As String = NewDir("exif")
        Dim photo As String = Path.Combine(dir, "photo.jpg")
        MakePhoto(photo)
        Using plugin As pluginTools.comClass = NewPlugin("ReadEXIF")
            Dim args As String() = Data(photo, "Author", "<tag>", "0")
            pluginTools.modReadEXIF.RunReadEXIF(args, args)
            Assert.Equal("Ann Photographer", Variable(plugin, "<tag>"))
            args = Data(photo, "", "<all>", "1")
            pluginTools.modReadEXIF.RunReadEXIF(args, args)
            Dim all As String() = Variable(plugin, "<all>").Split({vbNewLine}, StringSplitOptions.None)
            Assert.Contains("Width=40", all)
            Assert.Contains("Height=30", all)
            Assert.Contains("EquipmentMaker=TestCam", all)
            Assert.Contains("Orientation=RightTop", all)
            Assert.Contains("ISO=200", all)
            Assert.Contains("Aperture=F/2.8", all)
            Assert.Contains("FlashMode=FlashFired", all)
            Assert.Contains("DateTimeOriginal=" & New Date(2026, 3, 1, 10, 20, 30).ToString(), all)
            Assert.Contains("Software=", all)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            ' a file that is no image: an error, no variable
            File.WriteAllText(Path.Combine(dir, "note.jpg"), "text")
            args = Data(Path.Combine(dir, "note.jpg"), "Author", "<none>", "0")
            pluginTools.modReadEXIF.RunReadEXIF(args, args)
            Assert.True(plugin.RunError)
            Assert.Null(Variable(plugin, "<none>"))
            ' the same tags in a big-endian ("MM") file
            MakePhoto(photo, True)
            args = Data(photo, "", "<mm>", "1")
            pluginTools.modReadEXIF.RunReadEXIF(args, args)
            all = Variable(plugin, "<mm>").Split({vbNewLine}, StringSplitOptions.None)
            Assert.Contains("Orientation=RightTop", all)
            Assert.Contains("ISO=200", all)
            Assert.Contains("Aperture=F/2.8", all)
            Assert.Contains("FlashMode=FlashFired", all)
        End Using
    End Sub

    <Fact>
    Public Sub PhotoshopAutomationResizesAndSavesAs()
        Dim dir As String = NewDir("photoshop")
        Dim source As String = Path.Combine(dir, "in.png"), target As String = Path.Combine(dir, "out.jpg")
        Using bmp As New Bitmap(40, 30)
            bmp.Save(source, Imaging.ImageFormat.Png)
        End Using
        Dim sep4 As String = pluginTools.modEncryption.MASTER_SEP_4
        Using plugin As pluginTools.comClass = NewPlugin("PhotoshopAutomation")
            ' width 20, height following the aspect ratio, saved as JPEG
            Dim args As String() = Data(source, target, "0", "JPEG:10", "Pixels", "1" & sep4 & "20" & sep4 & "" & sep4 & "", "")
            pluginTools.modPhotoshopAutomation.RunPhotoshopAutomation(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using img As Image = Image.FromFile(target)
                Assert.Equal(New Size(20, 15), img.Size)
                Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
            End Using
            ' the target exists and overwrite is off: an error, the file stays
            Dim before As Byte() = File.ReadAllBytes(target)
            args = Data(source, target, "0", "BMP:0", "Pixels", "1" & sep4 & "10" & sep4 & "" & sep4 & "", "")
            pluginTools.modPhotoshopAutomation.RunPhotoshopAutomation(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("OVERWRITE=Off", ErrorMessage(plugin))
            Assert.Equal(before, File.ReadAllBytes(target))
            ' a file type picked without opening its options comes as "BMP:", and is saved with the defaults
            pluginTools.modCommon.gError = False
            args = Data(source, Path.Combine(dir, "out.bmp"), "0", "BMP:", "Pixels", "0" & sep4 & "" & sep4 & "" & sep4 & "", "")
            pluginTools.modPhotoshopAutomation.RunPhotoshopAutomation(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using img As Image = Image.FromFile(Path.Combine(dir, "out.bmp"))
                Assert.Equal(Imaging.ImageFormat.Bmp.Guid, img.RawFormat.Guid)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub InDesignAutomationPackagesTheDocument()
        Dim dir As String = NewDir("indesign")
        Dim doc As String = Path.Combine(dir, "flyer.indd")
        File.WriteAllText(doc, "layout")
        Using plugin As pluginTools.comClass = NewPlugin("InDesignAutomation")
            Dim args As String() = Data(doc, "", "0", "", "", "1", Path.Combine(dir, "package"), "111111", "0", "", "SERVER", "", "0")
            pluginTools.modInDesignAutomation.RunInDesignAutomation(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("layout", File.ReadAllText(Path.Combine(dir, "package", "flyer.indd")))
            ' no document: refused before InDesign is asked
            args = Data(Path.Combine(dir, "none.indd"), "", "1", "[High Quality Print]", Path.Combine(dir, "none.pdf"), "0", "", "", "0", "", "SERVER", "", "0")
            pluginTools.modInDesignAutomation.RunInDesignAutomation(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("not found", ErrorMessage(plugin))
        End Using
    End Sub
End Class
