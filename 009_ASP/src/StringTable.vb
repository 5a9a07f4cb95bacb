' Accessor of the hidden string tables of the page classes of logging.aspx and admin.aspx: the tables were resources of the precompiled site and are not part of this code, so every lookup fails.
Partial Friend Class StringTable

    Friend Shared Function Lookup(ByVal index As Integer) As String
        Throw New Resources.MissingManifestResourceException("String " & index & " of the page is not shipped with the application.")
    End Function

End Class
