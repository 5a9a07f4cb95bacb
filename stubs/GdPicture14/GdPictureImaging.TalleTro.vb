' Stand-in for GdPicture.NET 14 imaging (the members the manager's icon themes call): grey scale, colour shift and saving to a stream, with System.Drawing.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace GdPicture14

    Partial Public Class GdPictureImaging

        Public Function CreateGdPictureImageFromBitmap(ByVal bitmap As Bitmap) As Integer
            _stat = GdPictureStatus.OK
            Return GdPictureDocumentUtilities.Add(New Bitmap(bitmap))
        End Function

        ''' <summary>Draws the image through a colour matrix into a new 32-bit picture under the same ID.</summary>
        Private Function ApplyMatrix(ByVal imageId As Integer, ByVal matrix As ColorMatrix) As GdPictureStatus
            Return Attempt(Sub()
                               Dim source As Image = Img(imageId)
                               Dim result As New Bitmap(source.Width, source.Height, PixelFormat.Format32bppArgb)
                               Using g As Graphics = Graphics.FromImage(result), attributes As New ImageAttributes
                                   attributes.SetColorMatrix(matrix)
                                   g.DrawImage(source, New Rectangle(0, 0, source.Width, source.Height), 0, 0, source.Width, source.Height, GraphicsUnit.Pixel, attributes)
                               End Using
                               Replace(imageId, result)
                           End Sub)
        End Function

        ''' <summary>Luminance grey scale; alpha is kept.</summary>
        Public Function FxGrayscale(ByVal imageId As Integer) As GdPictureStatus
            Return ApplyMatrix(imageId, New ColorMatrix(New Single()() {
                New Single() {0.299F, 0.299F, 0.299F, 0, 0},
                New Single() {0.587F, 0.587F, 0.587F, 0, 0},
                New Single() {0.114F, 0.114F, 0.114F, 0, 0},
                New Single() {0, 0, 0, 1, 0},
                New Single() {0, 0, 0, 0, 1}}))
        End Function

        ''' <summary>Adds red, green and blue (-255 to 255) to every pixel, clamped; alpha is kept.</summary>
        Public Function AdjustRGB(ByVal imageId As Integer, ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer) As GdPictureStatus
            Return ApplyMatrix(imageId, New ColorMatrix(New Single()() {
                New Single() {1, 0, 0, 0, 0},
                New Single() {0, 1, 0, 0, 0},
                New Single() {0, 0, 1, 0, 0},
                New Single() {0, 0, 0, 1, 0},
                New Single() {red / 255.0F, green / 255.0F, blue / 255.0F, 0, 1}}))
        End Function

        Public Function SaveAsStream(ByVal imageId As Integer, ByVal stream As Stream, ByVal format As DocumentFormat, ByVal encoderParameter As Integer) As GdPictureStatus
            Dim f As ImageFormat
            Select Case format
                Case DocumentFormat.DocumentFormatBMP : f = ImageFormat.Bmp
                Case DocumentFormat.DocumentFormatGIF : f = ImageFormat.Gif
                Case DocumentFormat.DocumentFormatJPEG : f = ImageFormat.Jpeg
                Case DocumentFormat.DocumentFormatTIFF : f = ImageFormat.Tiff
                Case DocumentFormat.DocumentFormatPNG : f = ImageFormat.Png
                Case Else : Return Done(GdPictureStatus.InvalidParameter)
            End Select
            ' The stream is left at the start of the saved picture, ready to be read back.
            Return Attempt(Sub()
                               Dim start As Long = stream.Position
                               Img(imageId).Save(stream, f)
                               stream.Position = start
                           End Sub)
        End Function

    End Class

End Namespace
