' Accessor of the hidden string table of search.aspx's page class: the table was a resource of the precompiled site and is not part of this code, so every lookup fails.
Partial Friend Class A

    Friend Class N
        Friend Shared Function B(ByVal index As Integer) As String
            Throw New Resources.MissingManifestResourceException("String " & index & " of search.aspx is not shipped with the application.")
        End Function
    End Class

End Class
