' Accessor of a hidden string table of admin.aspx's page class: the table was a resource of the precompiled site and is not part of this code, so every lookup fails.
Namespace Protection

    Friend Class StringTable
        Friend Shared Function Lookup(ByVal index As Integer) As String
            Throw New Resources.MissingManifestResourceException("String " & index & " of admin.aspx is not shipped with the application.")
        End Function
    End Class

End Namespace
