' Stand-in for the Adobe Photoshop scripting interop (Photoshop COM application): open, resize, grayscale and save BMP/JPEG/TIFF done with System.Drawing; no Photoshop runs.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace Photoshop

    Public Enum PsDialogModes
        psDisplayAllDialogs = 1
        psDisplayErrorDialogs = 2
        psDisplayNoDialogs = 3
    End Enum

    Public Enum PsTypeUnits
        psTypePixels = 1
        psTypeMM = 4
        psTypePoints = 5
    End Enum

    Public Enum PsUnits
        psPixels = 1
        psInches = 2
        psCM = 3
        psMM = 4
        psPoints = 5
        psPicas = 6
        psPercent = 7
    End Enum

    Public Enum PsChangeMode
        psConvertToGrayscale = 1
        psConvertToRGB = 2
    End Enum

    Public Enum PsTiffEncodingType
        psNoTIFFCompression = 1
        psTiffLZW = 2
        psTiffJPEG = 3
        psTiffZIP = 4
    End Enum

    Public Class Preferences
        Public Property TypeUnits As PsTypeUnits = PsTypeUnits.psTypePixels
        Public Property RulerUnits As PsUnits = PsUnits.psPixels
    End Class

    Public Class BMPSaveOptions
        ''' <summary>Kept only: System.Drawing writes uncompressed BMP.</summary>
        Public Property RLECompression As Boolean
    End Class

    Public Class JPEGSaveOptions
        ''' <summary>Photoshop's quality scale, 0 to 12.</summary>
        Public Property Quality As Integer = 8
    End Class

    Public Class TiffSaveOptions
        Public Property ImageCompression As PsTiffEncodingType = PsTiffEncodingType.psNoTIFFCompression
        Public Property JPEGQuality As Integer = 8
    End Class

    Public Class Application
        Public Property Visible As Boolean = True
        Public Property DisplayDialogs As PsDialogModes = PsDialogModes.psDisplayErrorDialogs
        Public Property PlaybackDisplayDialogs As PsDialogModes = PsDialogModes.psDisplayErrorDialogs
        Public ReadOnly Property Preferences As New Preferences

        Public Function Open(ByVal Document As String) As Document
            Return New Document(Document)
        End Function

        Public Sub Quit()
        End Sub
    End Class

    Public Class Document
        Private lImage As Bitmap
        Private ReadOnly lFullName As String
        Private ReadOnly lFormat As ImageFormat

        Friend Sub New(ByVal fileName As String)
            lFullName = fileName
            ' The file is read into memory so that it can be saved over.
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read), img As Image = Image.FromStream(fs)
                lFormat = img.RawFormat
                lImage = New Bitmap(img)
                lImage.SetResolution(img.HorizontalResolution, img.VerticalResolution)
            End Using
        End Sub

        ''' <summary>Width and height in pixels; one left out keeps the aspect ratio. Resolution in dpi.</summary>
        Public Sub ResizeImage(Optional ByVal Width As Object = Nothing, Optional ByVal Height As Object = Nothing, Optional ByVal Resolution As Object = Nothing)
            Dim w As Integer = lImage.Width, h As Integer = lImage.Height
            If Width IsNot Nothing AndAlso Height IsNot Nothing Then
                w = CInt(Width) : h = CInt(Height)
            ElseIf Width IsNot Nothing Then
                w = CInt(Width) : h = CInt(Math.Round(lImage.Height * CDbl(Width) / lImage.Width))
            ElseIf Height IsNot Nothing Then
                h = CInt(Height) : w = CInt(Math.Round(lImage.Width * CDbl(Height) / lImage.Height))
            End If
            Dim dpiX As Single = lImage.HorizontalResolution, dpiY As Single = lImage.VerticalResolution
            If Resolution IsNot Nothing Then dpiX = CSng(Resolution) : dpiY = CSng(Resolution)
            If w <> lImage.Width OrElse h <> lImage.Height Then
                Dim resized As New Bitmap(w, h)
                Using g As Graphics = Graphics.FromImage(resized)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    g.DrawImage(lImage, 0, 0, w, h)
                End Using
                lImage.Dispose()
                lImage = resized
            End If
            lImage.SetResolution(dpiX, dpiY)
        End Sub

        Public Sub ChangeMode(ByVal DestinationMode As PsChangeMode)
            If DestinationMode <> PsChangeMode.psConvertToGrayscale Then Return
            Dim gray As New Bitmap(lImage.Width, lImage.Height)
            gray.SetResolution(lImage.HorizontalResolution, lImage.VerticalResolution)
            Dim matrix As New ColorMatrix(New Single()() {
                New Single() {0.299F, 0.299F, 0.299F, 0, 0},
                New Single() {0.587F, 0.587F, 0.587F, 0, 0},
                New Single() {0.114F, 0.114F, 0.114F, 0, 0},
                New Single() {0, 0, 0, 1, 0},
                New Single() {0, 0, 0, 0, 1}})
            Using g As Graphics = Graphics.FromImage(gray), attributes As New ImageAttributes
                attributes.SetColorMatrix(matrix)
                g.DrawImage(lImage, New Rectangle(0, 0, lImage.Width, lImage.Height), 0, 0, lImage.Width, lImage.Height, GraphicsUnit.Pixel, attributes)
            End Using
            lImage.Dispose()
            lImage = gray
        End Sub

        ''' <summary>Saves over the opened file in its own format.</summary>
        Public Sub Save()
            Write(lFullName, lFormat, Nothing)
        End Sub

        ''' <summary>The options' type picks the format; other options keep the document's format.</summary>
        Public Sub SaveAs(ByVal SaveIn As String, Optional ByVal Options As Object = Nothing, Optional ByVal AsCopy As Object = Nothing, Optional ByVal ExtensionType As Object = Nothing)
            Dim params As New EncoderParameters(1)
            If TypeOf Options Is BMPSaveOptions Then
                Write(SaveIn, ImageFormat.Bmp, Nothing)
            ElseIf TypeOf Options Is JPEGSaveOptions Then
                params.Param(0) = New EncoderParameter(Encoder.Quality, CLng(Math.Min(12, Math.Max(0, DirectCast(Options, JPEGSaveOptions).Quality)) * 100 \ 12))
                Write(SaveIn, ImageFormat.Jpeg, params)
            ElseIf TypeOf Options Is TiffSaveOptions Then
                ' GDI+ writes TIFF uncompressed or LZW; ZIP and JPEG compression are written as LZW.
                Dim compression As EncoderValue = EncoderValue.CompressionLZW
                If DirectCast(Options, TiffSaveOptions).ImageCompression = PsTiffEncodingType.psNoTIFFCompression Then compression = EncoderValue.CompressionNone
                params.Param(0) = New EncoderParameter(Encoder.Compression, CLng(compression))
                Write(SaveIn, ImageFormat.Tiff, params)
            Else
                Write(SaveIn, lFormat, Nothing)
            End If
        End Sub

        Public Sub Close(Optional ByVal Saving As Object = Nothing)
            If lImage IsNot Nothing Then lImage.Dispose()
            lImage = Nothing
        End Sub

        Private Sub Write(ByVal fileName As String, ByVal format As ImageFormat, ByVal params As EncoderParameters)
            Dim codec As ImageCodecInfo = Array.Find(ImageCodecInfo.GetImageEncoders(), Function(c) c.FormatID = format.Guid)
            If codec Is Nothing Then codec = Array.Find(ImageCodecInfo.GetImageEncoders(), Function(c) c.FormatID = ImageFormat.Png.Guid)
            lImage.Save(fileName, codec, params)
        End Sub
    End Class

End Namespace
