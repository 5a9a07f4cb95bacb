' Orders SFTP directory-listing entries so that directories come before files, and sorts entries
' of the same kind by name.
Imports SBSftpCommon

Friend Class FileInfoComparer
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim tx As TElSftpFileInfo = CType(x, TElSftpFileInfo)
        Dim ty As TElSftpFileInfo = CType(y, TElSftpFileInfo)
        ' Xor is true only when exactly one entry is a directory. For example, a directory
        ' compared with a file returns -1, so the directory sorts first.
        If (tx.Attributes.Directory Xor ty.Attributes.Directory) Then
            If tx.Attributes.Directory Then
                Return -1
            Else
                Return 1
            End If
        Else
            ' String.CompareTo compares using the current culture, not ordinal character codes.
            Return tx.Name.CompareTo(ty.Name)
        End If
    End Function

End Class
