' Stand-in for JRO (Jet and Replication Objects): there is no Jet engine here, so CompactDatabase copies the database named by the source connection string's Data Source, unchanged, to the target's Data Source.
Namespace JRO

    Public Class JetEngine

        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            Dim source As String = DataSource(SourceConnection), target As String = DataSource(Destconnection)
            If Not IO.File.Exists(source) Then Throw New IO.FileNotFoundException("Could not find file '" & source & "'.", source)
            If IO.File.Exists(target) Then Throw New IO.IOException("Database '" & target & "' already exists.")
            IO.File.Copy(source, target)
        End Sub

        Private Shared Function DataSource(connection As String) As String
            For Each part As String In connection.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then Return kv(1).Trim()
            Next
            Throw New ArgumentException("No Data Source in '" & connection & "'.")
        End Function

    End Class

End Namespace
