' Accessor of the hidden string table of monitor.aspx's page class: the table was a resource of the precompiled site and is not part of this code, so every lookup fails.
Partial Friend Class StringPool

    Friend Shared Function Lookup(ByVal index As Integer) As String
        Throw New Resources.MissingManifestResourceException("String " & index & " of monitor.aspx is not shipped with the application.")
    End Function

End Class
