' Converts one source image or PDF into an output file whose format follows the target path's
' extension, applying optional resize, resolution, crop and rotation settings read from positional
' string fields in Data. RunSimpleImageConvert fills defaults, picks a rendering DPI and loads the
' source. Ordinary images go straight to GdPicture; PDFs are rendered page by page, either with
' GdPicturePDF or with Ghostscript through a temporary PNG. Each image handle is passed to
' Convert, which transforms it in a fixed order (size, resolution, crop, rotation), saves it and
' releases it. Both methods share the module-level gdpTools instance, which is disposed and
' replaced after every run.
Imports System.Text.RegularExpressions
Imports GdPicture14
Imports Ghostscript.NET.Rasterizer
Imports Ghostscript.NET

Module modSimpleImageConvert
    ''' <summary>
    ''' Shared GdPicture imaging instance used by both methods to load, transform and save images.
    ''' RunSimpleImageConvert's Finally block disposes it and creates a new one, so no state carries
    ''' over between runs.
    ''' </summary>
    Private gdpTools As New GdPictureImaging

    ''' <summary>
    ''' Data fields used here: (1) source path, optionally ending in ":page"; (2) target path;
    ''' (3)/(4) width flag and value; (5)/(6) height flag and value; (7)/(8) horizontal DPI flag and
    ''' value; (9)/(10) vertical DPI flag and value; (11) quality/rate; (12) keep-aspect flag; (13)
    ''' "0" selects the GdPicture PDF renderer; (19) no-upscale flag; (20) no-resolution-raise flag;
    ''' (21) TIFF compression; (22) auto-rotate; (23) manual rotation. Errors are logged, not
    ''' rethrown.
    ''' </summary>
    Friend Sub RunSimpleImageConvert(ByVal Data() As String, ByVal orgData() As String)
        Dim myImage As Integer
        ' GetTempFileName creates an empty file right away. It receives the PNG intermediate in
        ' the Ghostscript path, and the Finally block deletes it on every exit.
        Dim tempFileName As String = System.IO.Path.GetTempFileName

        Try
            ' The Substring drops the leading dot of the target extension, so "out.png" logs as
            ' "PNG".
            LogMessage("--- Converting [" & Data(1) & "] to [" & IO.Path.GetExtension(Data(2)).ToUpper.Substring(1, (IO.Path.GetExtension(Data(2)).Length - 1)) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            'register license
            Dim myLM As New LicenseManager
            ' The key is registered before any GdPicture object loads or saves, so licensing is
            ' active for everything that follows.
            myLM.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

            'delete file if it already exists
            If FileExists(Data(2)) Then System.IO.File.Delete(Data(2))

            'default compression rate
            If Data(11) = "" Then Data(11) = "75"

            'check compression rate
            If Integer.Parse(Data(11)) < 1 Or Integer.Parse(Data(11)) > 100 Then Data(11) = "75"

            'default tiff compression
            If Data(21) = "" Then Data(21) = "AUTO"

            'get intermediate processing resolution
            Dim myResolution As Integer = 300
            ' The DPI used to rasterize PDF pages is the horizontal target if one is set, raised
            ' to the vertical target when that is larger. Example: (8)=150 and (10)=600 gives 600.
            ' With (7)="0" and (10)=200 it stays 300, because 200 is not above the default.
            If Data(7) = "1" Then myResolution = Integer.Parse(Data(8))
            If Data(9) = "1" Then If Integer.Parse(Data(10)) > myResolution Then myResolution = Integer.Parse(Data(10))
            ' This DPI only affects PDF rendering; ordinary images are loaded at their own
            ' resolution.
            LogMessage(" • intermediate-dpi=" & myResolution.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            'get image in memory
            If IO.Path.GetExtension(Data(1)).ToUpper = ".PDF" Or Regex.IsMatch(Data(1), ".+(?i:\.PDF:[0-9]+)$") Then
                ' The source counts as a PDF if its extension is .PDF, or if it matches the
                ' case-insensitive "name.pdf:N" form, e.g. "scan.PDF:3" for page 3 only.
                LogMessage(" • processing PDF file", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                'process pdf file
                If Data(13) = "0" Then
                    ' Data(13)="0" uses the GdPicture PDF renderer; any other value uses
                    ' Ghostscript in the Else branch.
                    Using gdPicture_1 As New GdPicture14.GdPicturePDF
                        ' A trailing ":digits" means a single page. A Windows path such as
                        ' "C:\a.pdf" has no digits after its colon, so it does not match.
                        If Regex.IsMatch(Data(1), ".+:[0-9]+$") Then
                            gdPicture_1.LoadFromFile(Regex.Replace(Data(1), "(.+):[0-9]+$", "$1"), False)
                            Dim myPage As Integer = Integer.Parse(Regex.Replace(Data(1), ".+:([0-9]+)$", "$1"))
                            LogMessage(" • converting single page-" & myPage.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            'select page
                            gdPicture_1.SelectPage(myPage)

                            'render page
                            myImage = gdPicture_1.RenderPageToGdPictureImage(myResolution, False)

                            'convert image
                            Convert(myImage, Data)
                        Else
                            'load file
                            gdPicture_1.LoadFromFile(Data(1), False)

                            'log page count
                            LogMessage(" • numpages: " & gdPicture_1.GetPageCount.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            ' Pages are 1-based here, and GetPageCount is read again on each
                            ' iteration. Each rendered page handle is handed to Convert, whose
                            ' Finally releases all GdPicture images before the next page is
                            ' rendered.
                            For i As Integer = 1 To gdPicture_1.GetPageCount
                                LogMessage(" • converting page-" & i.ToString & "/" & gdPicture_1.GetPageCount.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                                'select page
                                gdPicture_1.SelectPage(i)

                                'render page
                                myImage = gdPicture_1.RenderPageToGdPictureImage(myResolution, False)

                                'convert image
                                If gdPicture_1.GetPageCount > 1 Then
                                    ' With more than one page, each page gets its own file:
                                    ' "out.png" with 3 pages becomes out_1.png, out_2.png and
                                    ' out_3.png in the same folder. Without the suffix, every page
                                    ' would overwrite the same file.
                                    Convert(myImage, Data, IO.Path.Combine(IO.Path.GetDirectoryName(Data(2)), IO.Path.GetFileNameWithoutExtension(Data(2)) & "_" & i.ToString & IO.Path.GetExtension(Data(2))))
                                Else
                                    ' A one-page PDF keeps the target name unchanged; rebuilding
                                    ' it from directory, base name and extension gives the same
                                    ' path as Data(2).
                                    Convert(myImage, Data, IO.Path.Combine(IO.Path.GetDirectoryName(Data(2)), IO.Path.GetFileNameWithoutExtension(Data(2)) & IO.Path.GetExtension(Data(2))))
                                End If

                                'next page
                            Next
                        End If
                        ' Closing the document inside the Using releases the loaded PDF before the
                        ' object is disposed.
                        gdPicture_1.CloseDocument()
                    End Using
                Else
                    'get Ghostscript library installed
                    Dim vi As GhostscriptVersionInfo = GhostscriptVersionInfo.GetLastInstalledVersion(GhostscriptLicense.GPL Or GhostscriptLicense.AFPL, GhostscriptLicense.GPL Or GhostscriptLicense.AFPL)
                    ' GetLastInstalledVersion picks the newest installed Ghostscript whose license
                    ' is GPL or AFPL. The version and license type are logged so the run records
                    ' which engine rendered the pages.
                    LogMessage(" • using Ghostscript (" & vi.Version.ToString & ", " & vi.LicenseType.ToString & ")", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                    'initiate rasterizer
                    Using rasterizer As New GhostscriptRasterizer()
                    ' Same "path:N" single-page syntax and parsing as in the GdPicture branch
                    ' above.
                    If Regex.IsMatch(Data(1), ".+:[0-9]+$") Then
                        Dim myPage As Integer = Integer.Parse(Regex.Replace(Data(1), ".+:([0-9]+)$", "$1"))
                        LogMessage(" • converting single page-" & myPage.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        ' Opening the stripped path, not Data(1), matters here because the ":N"
                        ' suffix is not part of the file name.
                        rasterizer.Open(Regex.Replace(Data(1), "(.+):[0-9]+$", "$1"), vi, False)
                        ' GetPage returns a System.Drawing image rendered at the same DPI on both
                        ' axes. It is saved as PNG to the temp file so GdPicture can load it from
                        ' disk, and disposed at once to free the bitmap.
                        Dim img As System.Drawing.Image = rasterizer.GetPage(myResolution, myResolution, myPage)
                        img.Save(tempFileName, System.Drawing.Imaging.ImageFormat.Png)
                        img.Dispose()
                        myImage = gdpTools.CreateGdPictureImageFromFile(tempFileName)

                        'process image
                        Convert(myImage, Data)
                    Else
                        ' Ghostscript opens the whole document; PageCount drives the loop below
                        ' and the per-page naming.
                        rasterizer.Open(Data(1), vi, False)
                        LogMessage(" • numpages: " & rasterizer.PageCount.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        ' Each page reuses the single temp file: it is deleted, rewritten as PNG
                        ' and reloaded by gdpTools before being converted.
                        For i As Integer = 1 To rasterizer.PageCount
                            LogMessage(" • converting page-" & i.ToString & "/" & rasterizer.PageCount.ToString, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            'get bitmap
                            Dim img As System.Drawing.Image = rasterizer.GetPage(myResolution, myResolution, i)

                            'save image
                            If FileExists(tempFileName) Then System.IO.File.Delete(tempFileName)
                            ' Saving as PNG keeps the intermediate lossless, so only the final
                            ' save in Convert applies the chosen compression.
                            img.Save(tempFileName, System.Drawing.Imaging.ImageFormat.Png)
                            img.Dispose()

                            'open image
                            myImage = gdpTools.CreateGdPictureImageFromFile(tempFileName)

                            'process image
                            If rasterizer.PageCount > 1 Then
                                ' Same naming rule as the GdPicture branch: a "_N" suffix only
                                ' when the document has more than one page.
                                Convert(myImage, Data, IO.Path.Combine(IO.Path.GetDirectoryName(Data(2)), IO.Path.GetFileNameWithoutExtension(Data(2)) & "_" & i.ToString & IO.Path.GetExtension(Data(2))))
                            Else
                                Convert(myImage, Data, IO.Path.Combine(IO.Path.GetDirectoryName(Data(2)), IO.Path.GetFileNameWithoutExtension(Data(2)) & IO.Path.GetExtension(Data(2))))
                            End If
                        Next
                    End If
                    End Using
                End If
            Else
                'open image
                myImage = gdpTools.CreateGdPictureImageFromFile(Data(1))

                'convert image
                Convert(myImage, Data)
            End If
        Catch ex As Exception
            ' Any exception, including a failed Integer.Parse on a malformed field, ends the run
            ' here. It is always logged (the last argument is True), and the Finally block still
            ' cleans up.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Return
        Finally
            'delete temp file
            If FileExists(tempFileName) Then System.IO.File.Delete(tempFileName)
            ' Frees any GdPicture image handles that are still open, including those left by an
            ' exception raised partway through a page.
            GdPictureDocumentUtilities.ReleaseAllGdPictureImages()

            ' Disposing and recreating the shared instance means the next call starts with a fresh
            ' GdPictureImaging and no state from this run.
            gdpTools.Dispose()
            gdpTools = New GdPictureImaging
        End Try
    End Sub

    ''' <summary>
    ''' Applies the Data settings to one loaded image handle and saves it. Filename, when non-empty,
    ''' replaces Data(2) as the output path; this is how multi-page PDFs get per-page names. The
    ''' format is still chosen from Data(2)'s extension. Returns True after a save attempt or a zero
    ''' handle, and False only when an exception is caught.
    ''' </summary>
    Private Function Convert(ByVal myImage As Integer, ByVal Data() As String, Optional ByVal Filename As String = "") As Boolean
        Try
            'set filename
            Dim myFilename As String = Data(2)
            ' An empty Filename, the optional default, means "use the target path as given".
            If Filename <> "" Then myFilename = Filename

            ' A zero handle means loading or rendering produced no image, so nothing is
            ' transformed or saved. The error shows gdpTools' last status.
            If myImage = 0 Then
                LogMessage(">>> ERROR: " & gdpTools.GetStat().ToString(), LogMessageEnum.eError, True)
                gdpTools.ReleaseGdPictureImage(myImage)

                Return True
            End If

            'get image info
            Dim myWidth As Integer = gdpTools.GetWidth(myImage)
            ' The original dimensions and resolutions are read once, before any change. The aspect
            ' ratio and the no-upscale checks below all compare against these values.
            Dim myHeight As Integer = gdpTools.GetHeight(myImage)
            Dim myHorizontalResolution As Single = gdpTools.GetHorizontalResolution(myImage)
            Dim myVerticalResolution As Single = gdpTools.GetVerticalResolution(myImage)
            LogMessage(" • image size is " & myWidth.ToString & "x" & myHeight.ToString & " pixels", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • image resolution is " & myHorizontalResolution.ToString & "x" & myVerticalResolution.ToString & " dpi", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' These two lines only log which "don't enlarge" options apply; the checks themselves
            ' happen in the resize and resolution blocks.
            If (Data(3) = "1" Or Data(5) = "1") AndAlso Data(19) = "1" Then LogMessage(" • noresize if image is smaller is enabled", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            If (Data(7) = "1" Or Data(9) = "1") AndAlso Data(20) = "1" Then LogMessage(" • no resolution change if image is less is enabled", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            'initiate flags
            Dim flagSize As Boolean = True

            With gdpTools
                If Data(3) = "1" Then
                    'resize image
                    If Data(5) = "0" And Data(12) = "1" Then
                        ' Keep-aspect width mode (width on, height off, (12)="1"). The height is
                        ' derived as width divided by the original ratio. With no-upscale on, the
                        ' step is skipped if either the width or the derived height would not
                        ' shrink. Example: 2000x1000 with (4)=2500 gives 2000≤2500, so it is
                        ' skipped.
                        If Data(19) = "1" AndAlso (myWidth <= Integer.Parse(Data(4)) Or myHeight <= Int(Integer.Parse(Data(4)) / (myWidth / myHeight))) Then
                            flagSize = False
                        End If
                        If flagSize Then
                            LogMessage(" • set width to " & Data(4) & " pixels (height to " & Int(Integer.Parse(Data(4)) / (myWidth / myHeight)).ToString & " pixels)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                            ' Example: 2000x1000 with (4)=500 gives ratio 2 and a result of
                            ' 500x250. The log line uses Int (truncates), but the resize uses CInt
                            ' (rounds to nearest), so odd ratios can differ by a pixel between log
                            ' and result.
                            .Resize(myImage, Integer.Parse(Data(4)), CInt(Integer.Parse(Data(4)) / (myWidth / myHeight)), System.Drawing.Drawing2D.InterpolationMode.Default)
                        Else
                            LogMessage(">>> WARNING: Image not resizes because image is smaller then requested size!", LogMessageEnum.eWarning, True)
                        End If
                    Else
                        ' Plain width mode keeps the original height and stretches only
                        ' horizontally. It is also taken when both width and height are enabled,
                        ' so the height step below then sets the exact box.
                        If Data(19) = "1" AndAlso myWidth <= Integer.Parse(Data(4)) Then
                            flagSize = False
                        End If
                        If flagSize Then
                            LogMessage(" • set width to " & Data(4) & " pixels", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                            .Resize(myImage, Integer.Parse(Data(4)), myHeight, System.Drawing.Drawing2D.InterpolationMode.Default)
                            ' myWidth is updated so that, when height is also enabled, the height
                            ' step resizes to the new width rather than the original one.
                            myWidth = Integer.Parse(Data(4))
                        Else
                            LogMessage(">>> WARNING: Image not resized because image is smaller then requested size!", LogMessageEnum.eWarning, True)
                        End If
                    End If
                End If
                ' The height step runs only if no earlier no-upscale check cleared flagSize. If
                ' the width step was skipped as too small, height is left unchanged as well.
                If flagSize AndAlso Data(5) = "1" Then
                    If Data(3) = "0" And Data(12) = "1" Then
                        ' Keep-aspect height mode: the width is derived as height times the
                        ' original ratio. Example: 2000x1000 with (6)=400 gives 800x400.
                        If Data(19) = "1" AndAlso (myHeight <= Integer.Parse(Data(6)) Or myWidth <= Int(Integer.Parse(Data(6)) * (myWidth / myHeight))) Then
                            flagSize = False
                        End If
                        If flagSize Then
                            LogMessage(" • set height to " & Data(6) & " pixels (width to " & Int(Integer.Parse(Data(6)) * (myWidth / myHeight)).ToString & " pixels)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                            .Resize(myImage, CInt(Integer.Parse(Data(6)) * (myWidth / myHeight)), Integer.Parse(Data(6)), System.Drawing.Drawing2D.InterpolationMode.Default)
                        Else
                            LogMessage(">>> WARNING: Image not resized because image is smaller then requested size!", LogMessageEnum.eWarning, True)
                        End If
                    Else
                        ' Free height mode keeps the current myWidth, which may already have been
                        ' set by the width step, so enabling both dimensions gives exactly
                        ' (4)x(6).
                        If Data(19) = "1" AndAlso myHeight <= Integer.Parse(Data(6)) Then
                            flagSize = False
                        End If
                        If flagSize Then
                            LogMessage(" • set height to " & Data(6) & " pixels", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                            .Resize(myImage, myWidth, Integer.Parse(Data(6)), System.Drawing.Drawing2D.InterpolationMode.Default)
                        Else
                            LogMessage(">>> WARNING: Image not resized because image is smaller then requested size!", LogMessageEnum.eWarning, True)
                        End If
                    End If
                End If

                'initiate control flags
                Dim flagRes As Boolean = True

                'change image resolution
                If Data(7) = "1" Then
                    If Data(20) = "1" Then
                        If Data(9) = "1" Then
                            If myHorizontalResolution <= Integer.Parse(Data(8)) Or myVerticalResolution <= Integer.Parse(Data(10)) Then
                                flagRes = False
                            End If
                        Else
                            If myHorizontalResolution <= Integer.Parse(Data(8)) Then
                                flagRes = False
                            End If
                        End If
                    End If
                    If flagRes Then
                        LogMessage(" • set horizontal resolution to " & Data(8) & " dpi", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        ' The target value comes from Data(8); it is independent of the
                        ' intermediate DPI used when a PDF page was rendered.
                        .SetHorizontalResolution(myImage, Integer.Parse(Data(8)))
                    Else
                        LogMessage(">>> WARNING: Image resolution not changed because resolution is already less then requested!", LogMessageEnum.eWarning, True)
                    End If
                End If
                If flagRes AndAlso Data(9) = "1" Then
                    ' When only the vertical DPI is requested, the no-raise check compares just
                    ' the vertical value.
                    If Data(20) = "1" AndAlso myVerticalResolution <= Integer.Parse(Data(10)) Then
                        flagRes = False
                    End If
                    If flagRes Then
                        LogMessage(" • set vertical resolution to " & Data(10) & " dpi", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        .SetVerticalResolution(myImage, Integer.Parse(Data(10)))
                    Else
                        LogMessage(">>> WARNING: Image resolution not changed because resolution is already less then requested!", LogMessageEnum.eWarning, True)
                    End If
                End If

                'crop image
                If Data(15) <> "" And Data(16) <> "" And Data(17) <> "" And Data(18) <> "" Then
                    LogMessage(" • cropping image left=" & Data(15) & ", top=" & Data(16) & ", width=" & Data(17) & ", height=" & Data(18), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                    ' Cropping happens after resizing, so left, top, width and height are in
                    ' pixels of the resized image. All four fields must be non-empty; otherwise no
                    ' crop is done.
                    .Crop(myImage, Integer.Parse(Data(15)), Integer.Parse(Data(16)), Integer.Parse(Data(17)), Integer.Parse(Data(18)))
                End If

                'thumbnail
                Dim myThumbnail As Integer = .GetAttachedThumbnail(myImage)
                .ReleaseGdPictureImage(myThumbnail)

                'check for auto-rotate
                If Data(22) = "1" Then
                    If .TagGetExifRotation(myImage) <> GdPictureRotateFlipType.GdPictureRotateNoneFlipNone Then
                        ' Remove(0, 9) drops the first nine characters of the enum name, so
                        ' "GdPictureRotate90FlipNone" is logged as "Rotate90FlipNone".
                        LogMessage(" • auto-rotate image: " & .TagGetExifRotation(myImage).ToString.Remove(0, 9), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        ' Auto-rotate applies the orientation stored in the EXIF tag, and manual
                        ' rotation in Data(23) is ignored.
                        .Rotate(myImage, .TagGetExifRotation(myImage))

                        'reset the rotation tag
                        For tagIndex As Integer = 1 To .TagCount(myImage)
                            ' Tag indexes start at 1. Only the first tag whose ID name is
                            ' "TAGORIENTATION" is reset.
                            If .TagGetID(myImage, tagIndex).ToString.ToUpper = "TAGORIENTATION" Then
                                ' After the pixels are rotated, the orientation tag is set to 1
                                ' (the EXIF "normal" value). Otherwise viewers that honour the tag
                                ' would rotate the image a second time.
                                .TagSetValueString(myImage, CType([Enum].Parse(GetType(GdPicture14.Tags), "TagOrientation"), GdPicture14.Tags), GdPicture14.TagType.TagTypeShort, "1")
                                Exit For
                            End If
                        Next
                    End If
                Else
                    'rotate image
                    Select Case Data(23)
                        ' Each setting name maps to an equivalent single rotate-flip: rotating
                        ' then flipping both axes adds 180 degrees, and a flip on Y equals a flip
                        ' on X plus 180 degrees. Example: "90FlipXY" becomes a 270 rotation with
                        ' no flip. An unknown or empty value leaves the image as is.
                        Case "90FlipNone"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            .Rotate(myImage, RotateFlipType.Rotate90FlipNone)
                        Case "90FlipX"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            .Rotate(myImage, RotateFlipType.Rotate90FlipX)
                        Case "90FlipXY"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            ' Rotating 90 and flipping both axes equals rotating 270 with no flip.
                            .Rotate(myImage, RotateFlipType.Rotate270FlipNone)
                        Case "90FlipY"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            ' Rotating 90 and flipping Y equals rotating 270 and flipping X.
                            .Rotate(myImage, RotateFlipType.Rotate270FlipX)
                        Case "180FlipNone"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            .Rotate(myImage, RotateFlipType.Rotate180FlipNone)
                        Case "180FlipX"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            .Rotate(myImage, RotateFlipType.Rotate180FlipX)
                        Case "180FlipXY"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            ' Rotating 180 and flipping both axes cancel out, so the image is left
                            ' in its original orientation.
                            .Rotate(myImage, RotateFlipType.RotateNoneFlipNone)
                        Case "180FlipY"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            ' Rotating 180 and flipping Y equals a plain flip on X.
                            .Rotate(myImage, RotateFlipType.RotateNoneFlipX)
                        Case "270FlipNone"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            .Rotate(myImage, RotateFlipType.Rotate270FlipNone)
                        Case "270FlipX"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            .Rotate(myImage, RotateFlipType.Rotate270FlipX)
                        Case "270FlipXY"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            ' Rotating 270 and flipping both axes equals a plain 90 rotation.
                            .Rotate(myImage, RotateFlipType.Rotate90FlipNone)
                        Case "270FlipY"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            ' Rotating 270 and flipping Y equals rotating 90 and flipping X.
                            .Rotate(myImage, RotateFlipType.Rotate90FlipX)
                        Case "FlipX"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            .Rotate(myImage, RotateFlipType.RotateNoneFlipX)
                        Case "FlipXY"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            ' Flipping both axes is the same as a 180 rotation.
                            .Rotate(myImage, RotateFlipType.Rotate180FlipNone)
                        Case "FlipY"
                            LogMessage(" • rotate image: " & Data(23), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                            ' Flipping Y equals rotating 180 and flipping X.
                            .Rotate(myImage, RotateFlipType.Rotate180FlipX)
                    End Select
                End If

                'save image
                Select Case IO.Path.GetExtension(Data(2)).ToUpper
                    ' The format follows Data(2)'s extension, upper-cased, and matches only the
                    ' exact spellings listed. Example: ".JPEG" or ".TIFF" falls to the
                    ' unsupported-format branch.
                    Case ".JPG"
                        LogMessage(" • saving as JPEG to " & myFilename & " (quality=" & Data(11) & ")...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        ' Data(11) has already been set to a default and range-checked to 1..100
                        ' in RunSimpleImageConvert, so Parse sees a number in that range here.
                        Dim ret As Integer = .SaveAsJPEG(myImage, myFilename, Integer.Parse(Data(11)))
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case ".JP2", ".J2C", ".J2K", ".JPC", ".JPX"
                        LogMessage(" • saving as JPEG2000 to " & myFilename & " (rate=" & Data(11) & ")...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        ' The same 1..100 value is passed as the JPEG2000 rate.
                        Dim ret As Integer = .SaveAsJP2(myImage, myFilename, Integer.Parse(Data(11)))
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case ".PNG"
                        LogMessage(" • saving as PNG to " & myFilename & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        Dim ret As Integer = .SaveAsPNG(myImage, myFilename)
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case ".BMP"
                        LogMessage(" • saving as BMP to " & myFilename & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        Dim ret As Integer = .SaveAsBMP(myImage, myFilename)
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case ".GIF"
                        LogMessage(" • saving as GIF to " & myFilename & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        Dim ret As Integer = .SaveAsGIF(myImage, myFilename)
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case ".TIF"
                        LogMessage(" • saving as TIFF to " & myFilename & " (quality=" & Data(11) & ", compression=" & Data(21) & ")...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        'get compression flag
                        Dim myComp As TiffCompression
                        ' The names are matched exactly and in upper case. "RLE" maps to the CCITT
                        ' RLE mode, and any unknown name falls back to AUTO, the same default
                        ' applied when the field is empty.
                        Select Case Data(21)
                            Case "AUTO"
                                myComp = TiffCompression.TiffCompressionAUTO
                            Case "NONE"
                                myComp = TiffCompression.TiffCompressionNONE
                            Case "ADOBEDEFLATE"
                                myComp = TiffCompression.TiffCompressionADOBE_DEFLATE
                            Case "CCITT3"
                                myComp = TiffCompression.TiffCompressionCCITT3
                            Case "CCITT4"
                                myComp = TiffCompression.TiffCompressionCCITT4
                            Case "CCITTRLEW"
                                myComp = TiffCompression.TiffCompressionCCITTRLEW
                            Case "DEFLATE"
                                myComp = TiffCompression.TiffCompressionDEFLATE
                            Case "JPEG"
                                myComp = TiffCompression.TiffCompressionJPEG
                            Case "LZW"
                                myComp = TiffCompression.TiffCompressionLZW
                            Case "NEXT"
                                myComp = TiffCompression.TiffCompressionNEXT
                            Case "OJPEG"
                                myComp = TiffCompression.TiffCompressionOJPEG
                            Case "PACKBITS"
                                myComp = TiffCompression.TiffCompressionPACKBITS
                            Case "RLE"
                                myComp = TiffCompression.TiffCompressionCCITTRLE
                            Case "THUNDERSCAN"
                                myComp = TiffCompression.TiffCompressionTHUNDERSCAN
                            Case Else
                                myComp = TiffCompression.TiffCompressionAUTO
                        End Select

                        ' The quality value is passed along with the compression; the library
                        ' decides whether the chosen compression uses it.
                        Dim ret As Integer = .SaveAsTIFF(myImage, myFilename, myComp, Integer.Parse(Data(11)))
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case ".TGA"
                        LogMessage(" • saving as TGA to " & myFilename & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        Dim ret As Integer = .SaveAsTGA(myImage, myFilename)
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case ".WMF"
                        LogMessage(" • saving as WMF to " & myFilename & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        Dim ret As Integer = .SaveAsWMF(myImage, myFilename)
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case ".XPM"
                        LogMessage(" • saving as XPM to " & myFilename & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        Dim ret As Integer = .SaveAsXPM(myImage, myFilename)
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case ".ICO"
                        ' The icon defaults to 16x16. Only the exact value "32" in Data(14)
                        ' selects 32x32.
                        Dim myIcoSize As GdPicture14.IconSize = GdPicture14.IconSize.MicrosoftWindowsVistaOrLater16Or32BitsAlphaChannel16x16
                        If Data(14) = "32" Then myIcoSize = GdPicture14.IconSize.MicrosoftWindowsVistaOrLater16Or32BitsAlphaChannel32x32
                        LogMessage(" • saving as ICO (" & myIcoSize.ToString & ") to " & myFilename & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        Dim ret As Integer = .SaveAsICO(myImage, myFilename, myIcoSize)
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case ".PDF"
                        LogMessage(" • saving as PDF to " & myFilename & "...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                        ' The output file name, without its folder, is passed as a text argument
                        ' alongside four empty strings.
                        Dim ret As Integer = .SaveAsPDF(myImage, myFilename, True, IO.Path.GetFileName(myFilename), "", "", "", "")
                        If ret <> GdPictureStatus.OK Then
                            LogMessage(">>> ERROR: " & .GetStat().ToString(), LogMessageEnum.eError, True)
                        Else
                            LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    Case Else
                        ' An unsupported extension is logged as an error, but the image is still
                        ' released and the function returns True.
                        LogMessage(">>> ERROR: Unsupported output file format [" & IO.Path.GetExtension(myFilename).ToUpper & "]!", LogMessageEnum.eError, True)
                End Select

                'release image
                .ReleaseGdPictureImage(myImage)

                ' True means the save was attempted; a failed save status is only logged above and
                ' does not change this result.
                Return True
            End With
        Catch ex As Exception
            ' Exceptions such as a failed Parse of a crop or size field are logged with
            ' "ERROR_Convert" to tell them apart from load errors in RunSimpleImageConvert.
            LogMessage(">>> ERROR_Convert in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Return False
        Finally
            ' Releasing all GdPicture images after every call keeps page handles from building up
            ' during multi-page loops; each page is fully saved or abandoned before the next is
            ' rendered.
            GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
        End Try
    End Function

End Module
