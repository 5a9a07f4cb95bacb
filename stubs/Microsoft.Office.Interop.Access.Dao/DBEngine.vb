' Stand-in for the Access database engine's DAO DBEngine: there is no Jet/ACE engine here, so CompactDatabase copies the database file, unchanged, to the new name.
Namespace Microsoft.Office.Interop.Access.Dao

    Public Class DBEngine

        Public Sub CompactDatabase(SrcName As String, DstName As String)
            If Not IO.File.Exists(SrcName) Then Throw New IO.FileNotFoundException("Could not find file '" & SrcName & "'.", SrcName)
            If IO.File.Exists(DstName) Then Throw New IO.IOException("Database '" & DstName & "' already exists.")
            IO.File.Copy(SrcName, DstName)
        End Sub

    End Class

End Namespace
