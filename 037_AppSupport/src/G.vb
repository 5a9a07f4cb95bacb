' Reader of the error page's string blob for StringPool: the blob (manifest resource) and its cipher are not part of this code, so the table cannot be read.
Friend Class G

    Friend Shared Function J(ByVal key As Long, ByVal blob As IO.Stream) As Byte()
        If blob Is Nothing Then Throw New Resources.MissingManifestResourceException("The string table of error.aspx is not shipped with the application.")
        Throw New NotSupportedException("The cipher of the string table of error.aspx is not part of the application.")
    End Function

End Class
