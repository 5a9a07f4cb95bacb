' Stand-in for Dart PowerTCP Zip: the Archive class (add files, zip, open, list, unzip) over DotNetZip (Ionic.Zip).
Imports System.IO
Imports Ionic.Zip

Namespace Dart.PowerTCP.Zip

    Public Enum CompressionMethod
        None = 0
        Deflate = 8
    End Enum

    Public Enum CompressionLevel
        Low
        Medium
        High
    End Enum

    Public Enum Encryption
        None
        Standard
        AES128Bits
        AES192Bits
        AES256Bits
    End Enum

    Public Enum Overwrite
        Never
        Always
    End Enum

    ''' <summary>Volume spanning; the sizes are in kilobytes, 0 for no spanning.</summary>
    Public Class SpanConfiguration
        Public Sub New()
        End Sub
        Public Sub New(ByVal prompt As Boolean, ByVal firstVolumeSize As Long, ByVal volumeSize As Long, ByVal reserved As Long)
            Me.VolumeSize = volumeSize
        End Sub
        Public ReadOnly Property VolumeSize As Long
    End Class

    ''' <summary>One entry: Path is its folder inside the archive ("" or ending in "/"), Name its file name.</summary>
    Public Class ArchiveItem
        Friend Sub New(ByVal entry As ZipEntry)
            Dim n As String = entry.FileName
            Name = n.Substring(n.LastIndexOf("/"c) + 1)
            Path = n.Substring(0, n.Length - Name.Length)
            Size = entry.UncompressedSize
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Path As String
        Public ReadOnly Property Size As Long
    End Class

    Public Class Archive
        Implements IDisposable

        Private _zip As ZipFile
        Private ReadOnly _pending As New List(Of KeyValuePair(Of String, String))

        Public Property TempFileDirectory As String = System.IO.Path.GetTempPath()
        Public Property Delimiter As String = ""
        Public Property SpanConfiguration As New SpanConfiguration
        Public Property PreservePath As Boolean = True
        Public Property DefaultCompressionMethod As CompressionMethod = CompressionMethod.Deflate
        Public Property CompressionLevel As CompressionLevel = CompressionLevel.Medium
        Public Property Password As String = ""
        Public Property DefaultEncryption As Encryption = Encryption.None
        Public Property Overwrite As Overwrite = Overwrite.Never
        Public ReadOnly Property Items As New List(Of ArchiveItem)

        ''' <summary>Opens an existing archive: its entries become Items, and a later Zip keeps them.</summary>
        Public Sub Open(ByVal fileName As String)
            Reset()
            _zip = ZipFile.Read(fileName)
            For Each entry As ZipEntry In _zip.Entries
                If entry.IsDirectory Then Continue For
                Items.Add(New ArchiveItem(entry))
                If entry.Encryption <> EncryptionAlgorithm.None Then
                    DefaultEncryption = If(entry.Encryption = EncryptionAlgorithm.WinZipAes128, Encryption.AES128Bits, If(entry.Encryption = EncryptionAlgorithm.WinZipAes256, Encryption.AES256Bits, Encryption.Standard))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Queues a file. A relative name keeps its folders (resolved from the current directory); a full
        ''' name keeps its folders without the root when PreservePath is on, else only the file name.
        ''' </summary>
        Public Sub Add(ByVal fileName As String)
            Dim name As String = fileName.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
            Dim fullName As String = System.IO.Path.GetFullPath(name)
            Dim folder As String = ""
            If PreservePath Then
                folder = If(System.IO.Path.IsPathRooted(name), System.IO.Path.GetDirectoryName(fullName).Substring(System.IO.Path.GetPathRoot(fullName).Length), System.IO.Path.GetDirectoryName(name))
            End If
            _pending.Add(New KeyValuePair(Of String, String)(fullName, folder.Replace(System.IO.Path.DirectorySeparatorChar, "/"c)))
        End Sub

        ''' <summary>Writes the queued files (and any opened entries) to the archive.</summary>
        Public Sub Zip(ByVal fileName As String)
            If _zip Is Nothing Then _zip = New ZipFile()
            _zip.TempFileFolder = TempFileDirectory
            If SpanConfiguration.VolumeSize > 0 Then _zip.MaxOutputSegmentSize = CInt(Math.Min(Integer.MaxValue, Math.Max(65536L, SpanConfiguration.VolumeSize * 1024L)))
            _zip.CompressionMethod = If(DefaultCompressionMethod = CompressionMethod.None, Ionic.Zip.CompressionMethod.None, Ionic.Zip.CompressionMethod.Deflate)
            _zip.CompressionLevel = If(CompressionLevel = CompressionLevel.Low, Ionic.Zlib.CompressionLevel.BestSpeed, If(CompressionLevel = CompressionLevel.High, Ionic.Zlib.CompressionLevel.BestCompression, Ionic.Zlib.CompressionLevel.Default))
            If Password <> "" Then
                _zip.Password = Password
                Select Case DefaultEncryption
                    Case Encryption.AES128Bits : _zip.Encryption = EncryptionAlgorithm.WinZipAes128
                    Case Encryption.AES256Bits : _zip.Encryption = EncryptionAlgorithm.WinZipAes256
                    Case Encryption.AES192Bits : Throw New NotSupportedException("AES 192-bit encryption is not available in this build.")
                    Case Else : _zip.Encryption = EncryptionAlgorithm.PkzipWeak
                End Select
            End If
            For Each item In _pending
                _zip.UpdateFile(item.Key, item.Value)
            Next
            _zip.Save(fileName)
        End Sub

        ''' <summary>Extracts every entry into the folder; without PreservePath all land in the folder itself.</summary>
        Public Sub Unzip(ByVal folder As String)
            If Password <> "" Then _zip.Password = Password
            _zip.FlattenFoldersOnExtract = Not PreservePath
            _zip.ExtractExistingFile = If(Overwrite = Overwrite.Always, ExtractExistingFileAction.OverwriteSilently, ExtractExistingFileAction.DoNotOverwrite)
            _zip.ExtractAll(folder)
        End Sub

        Public Sub Reset()
            If _zip IsNot Nothing Then _zip.Dispose()
            _zip = Nothing
            _pending.Clear()
            Items.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Reset()
        End Sub
    End Class

End Namespace
