' Stand-in for GdPicture.NET 14 imaging: loads images through System.Drawing and reports their size and resolution by image ID.
Imports System.Collections.Concurrent
Imports System.Drawing

Namespace GdPicture14

    Public Enum GdPictureStatus
        OK = 0
        GenericError = 1
        InvalidParameter = 2
        FileNotFound = 3
        Aborted = 4
    End Enum

    Public Class LicenseManager
        ''' <summary>Nothing to unlock in this stand-in; an empty key is refused.</summary>
        Public Function RegisterKEY(ByVal key As String) As Boolean
            Return Not String.IsNullOrEmpty(key)
        End Function
    End Class

    Public Class GdPictureDocumentUtilities
        Friend Shared ReadOnly Images As New ConcurrentDictionary(Of Integer, Image)
        Private Shared _lastId As Integer = 0

        Friend Shared Function Add(ByVal img As Image) As Integer
            Dim id As Integer = Threading.Interlocked.Increment(_lastId)
            Images(id) = img
            Return id
        End Function

        Public Shared Sub ReleaseAllGdPictureImages()
            For Each id In Images.Keys.ToList()
                Dim img As Image = Nothing
                If Images.TryRemove(id, img) Then img.Dispose()
            Next
        End Sub
    End Class

    Public Class GdPictureImaging
        Implements IDisposable

        ''' <summary>Returns the new image's ID, or 0 when the file cannot be read as an image.</summary>
        Public Function CreateGdPictureImageFromFile(ByVal filePath As String) As Integer
            Try
                Dim bytes As Byte() = IO.File.ReadAllBytes(filePath)
                Dim img As Image = Image.FromStream(New IO.MemoryStream(bytes))
                img.Tag = filePath
                _stat = GdPictureStatus.OK
                Dim id As Integer = GdPictureDocumentUtilities.Add(img)
                Replace(id, New Bitmap(img))
                Return id
            Catch ex As Exception
                _stat = If(IO.File.Exists(filePath), GdPictureStatus.GenericError, GdPictureStatus.FileNotFound)
                Return 0
            End Try
        End Function

        Private Function Find(ByVal imageId As Integer) As Image
            Dim img As Image = Nothing
            If Not GdPictureDocumentUtilities.Images.TryGetValue(imageId, img) Then Throw New ArgumentException("Unknown image ID " & imageId.ToString)
            Return img
        End Function

        Public Function GetHorizontalResolution(ByVal imageId As Integer) As Single
            Return Find(imageId).HorizontalResolution
        End Function

        Public Function GetVerticalResolution(ByVal imageId As Integer) As Single
            Return Find(imageId).VerticalResolution
        End Function

        Public Function GetWidth(ByVal imageId As Integer) As Integer
            Return Find(imageId).Width
        End Function

        Public Function GetHeight(ByVal imageId As Integer) As Integer
            Return Find(imageId).Height
        End Function

        Public Function ReleaseGdPictureImage(ByVal imageId As Integer) As GdPictureStatus
            Dim img As Image = Nothing
            If GdPictureDocumentUtilities.Images.TryRemove(imageId, img) Then
                img.Dispose()
                Return GdPictureStatus.OK
            End If
            Return GdPictureStatus.InvalidParameter
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
