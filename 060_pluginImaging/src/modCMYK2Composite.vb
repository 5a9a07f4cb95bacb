' Builds one colour image from four CMYK separation files, can resize it, and saves it in a format
' chosen by the destination extension. RunCMYK2Composite reads its parameters from Data by
' position: source paths in 1–4, destination in 5, resize mode in 6, percentage in 7, and width
' and height in 8 and 9. Each GdPicture handle or status is checked, and a failure is logged. The
' Finally block releases all GdPicture images and disposes the imaging object.
Imports System.IO
Imports GdPicture14

Module modCMYK2Composite
    ''' <summary>
    ''' Run CMYK2Composite command
    ''' </summary>
    ''' <remarks>
    ''' <comp file="/pluginImaging/CMYK2Composite">
    ''' <para>Creates composite bitmap from a 4 seperate bitmaps of CMYK color-spaces.</para>
    ''' </comp>
    ''' </remarks>
    Friend Sub RunCMYK2Composite(Data() As String, orgData() As String)
        Dim oGdP As New GdPictureImaging
        Try
            ' Progress messages pass the AutoLog flag from the first row of gSettingsRuntime as
            ' the third argument. Error messages below pass True regardless of that setting.
            LogMessage("--- Creating composite image from CMYK bitmaps...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim oGdPLic As New LicenseManager()
            ' The licence key is registered before any image is loaded or created.
            oGdPLic.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

            ' c, m, y and b hold the channel image handles and g holds the composite. A handle of
            ' zero is treated as a failed call.
            Dim c, m, y, b, g As Integer
            Dim SRCfile_cyan As String = Data(1)
            Dim SRCfile_magenta As String = Data(2)
            Dim SRCfile_yellow As String = Data(3)
            Dim SRCfile_black As String = Data(4)
            Dim DSTfile As String = Data(5)

            ' Any existing destination file is removed first, so a run that fails later leaves
            ' nothing at that path.
            If FileExists(DSTfile) Then File.Delete(DSTfile)

            LogMessage($" • loading cyan image [{SRCfile_cyan}]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            c = oGdP.CreateGdPictureImageFromFile(SRCfile_cyan)
            If c = 0 Then
                LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                oGdP.ReleaseGdPictureImage(c)
                Exit Sub
            End If
            ' Only the cyan image's size is kept. The percentage resize below scales from these
            ' values, not from the composite's own size.
            Dim cW As Integer = oGdP.GetWidth(c)
            Dim cH As Integer = oGdP.GetHeight(c)

            LogMessage($" • loading magenta image [{SRCfile_magenta}]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            m = oGdP.CreateGdPictureImageFromFile(SRCfile_magenta)
            If m = 0 Then
                LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                oGdP.ReleaseGdPictureImage(m)
                Exit Sub
            End If

            LogMessage($" • loading yellow image [{SRCfile_yellow}]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            y = oGdP.CreateGdPictureImageFromFile(SRCfile_yellow)
            If y = 0 Then
                LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                oGdP.ReleaseGdPictureImage(y)
                Exit Sub
            End If

            LogMessage($" • loading black image [{SRCfile_black}]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            b = oGdP.CreateGdPictureImageFromFile(SRCfile_black)
            ' Nothing is released individually here. Images already loaded before this exit are
            ' freed by ReleaseAllGdPictureImages in Finally.
            If b = 0 Then
                LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                Exit Sub
            End If

            LogMessage($" • creating composite image...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' Merges the four separations into one image. The checks above guarantee that all four
            ' handles are non-zero.
            g = oGdP.CreateGdPictureImageFromCMYKSep(c, m, y, b)
            If g = 0 Then
                LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                oGdP.ReleaseGdPictureImage(g)
                Exit Sub
            End If

            ' From here on only the composite g is used, so the source channels are released
            ' before resizing.
            oGdP.ReleaseGdPictureImage(c)
            oGdP.ReleaseGdPictureImage(m)
            oGdP.ReleaseGdPictureImage(y)
            oGdP.ReleaseGdPictureImage(b)

            ' Any mode other than PERCENTAGE or RESIZE keeps the original size. A non-numeric size
            ' throws from Integer.Parse and is logged by Catch.
            Select Case Data(6)
                Case "PERCENTAGE"
                    ' Example: a 2000x1500 cyan image with Data(7) = "50" gives (2000 / 100) * 50
                    ' = 1000 and (1500 / 100) * 50 = 750, so 1000x750. The log truncates with Int,
                    ' while Resize rounds with CInt.
                    LogMessage($" • resizing to {Data(7)}% ({Int((cW / 100) * Integer.Parse(Data(7))).ToString}x{Int((cH / 100) * Integer.Parse(Data(7))).ToString})...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    If oGdP.Resize(g, CInt((cW / 100) * Integer.Parse(Data(7))), CInt((cH / 100) * Integer.Parse(Data(7))), Drawing2D.InterpolationMode.Default) <> GdPictureStatus.OK Then
                        LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                    End If
                Case "RESIZE"
                    LogMessage($" • resizing to {Data(8)}x{Data(9)} ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Width and height come straight from Data(8) and Data(9), so the aspect ratio
                    ' follows whatever the caller supplies.
                    If oGdP.Resize(g, Integer.Parse(Data(8)), Integer.Parse(Data(9)), Drawing2D.InterpolationMode.Default) <> GdPictureStatus.OK Then
                        LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                    End If
            End Select

            ' The extension is upper-cased before matching, so ".jpg" and ".Jpg" both select JPEG.
            ' ".jpeg" and ".tiff" fall through to the unsupported case.
            Select Case Path.GetExtension(DSTfile).ToUpper
                Case ".JPG"
                    LogMessage($" • saving composite as JPEG to {DSTfile}...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Saved with JPEG quality 90. A failed save logs an error instead of "Done".
                    If oGdP.SaveAsJPEG(g, DSTfile, 90) <> GdPictureStatus.OK Then
                        LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                    Else
                        LogMessage($"--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                Case ".PNG"
                    LogMessage($" • saving composite as PNG to {DSTfile}...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    If oGdP.SaveAsPNG(g, DSTfile) <> GdPictureStatus.OK Then
                        LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                    Else
                        LogMessage($"--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                Case ".BMP"
                    LogMessage($" • saving composite as BMP to {DSTfile}...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    If oGdP.SaveAsBMP(g, DSTfile) <> GdPictureStatus.OK Then
                        LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                    Else
                        LogMessage($"--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                Case ".GIF"
                    LogMessage($" • saving composite as GIF to {DSTfile}...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    If oGdP.SaveAsGIF(g, DSTfile) <> GdPictureStatus.OK Then
                        LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                    Else
                        LogMessage($"--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                Case ".TIF"
                    LogMessage($" • saving composite as TIFF to {DSTfile}...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    ' Written as a single page with automatic compression. The last argument is
                    ' the quality used for JPEG-based compression.
                    If oGdP.SaveAsTIFF(g, DSTfile, False, GdPicture14.TiffCompression.TiffCompressionAUTO, 90) <> GdPictureStatus.OK Then
                        LogMessage($">>> ERROR: {oGdP.GetStat.ToString}", LogMessageEnum.eError, True)
                    Else
                        LogMessage($"--- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                    End If
                ' An unknown extension only logs an error. Because the destination was deleted
                ' earlier, no output exists afterwards.
                Case Else
                    LogMessage($">>> ERROR: Unsupported output file format!", LogMessageEnum.eError, True)
            End Select

            oGdP.ReleaseGdPictureImage(g)

        Catch ex As Exception
            ' Missing Data entries, parse errors and file failures all end here, tagged with the
            ' current command name.
            LogMessage($">>> ERROR in {gCommandName}: {ex.Message}", LogMessageEnum.eError, True)
        Finally
            ' Frees every GdPicture image still allocated, including handles left by early exits
            ' or an exception.
            GdPictureDocumentUtilities.ReleaseAllGdPictureImages()
            oGdP.Dispose()
        End Try
    End Sub

End Module
