
''' <summary>
''' CRC-32 of a stream's content, as SyncDirectories compares files with it (FileCRC is an Integer, so
''' the unsigned checksum is returned with the same bits as a signed value).
''' </summary>
Friend Class CRC32

    Public Function GetCrc32(ByVal stream As IO.Stream) As Integer
        Dim crc As New ICSharpCode.SharpZipLib.Checksum.Crc32
        Dim buffer(8191) As Byte
        Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
        While count > 0
            crc.Update(New ArraySegment(Of Byte)(buffer, 0, count))
            count = stream.Read(buffer, 0, buffer.Length)
        End While
        Return BitConverter.ToInt32(BitConverter.GetBytes(CUInt(crc.Value)), 0)
    End Function

End Class
