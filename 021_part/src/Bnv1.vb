' Accessor of the hidden string table of links.aspx: the table was a resource of the precompiled site and is not part of this code, so every lookup fails.
Friend Module Bnv1

    Friend Function dValue(ByVal index As Integer) As String
        Throw New Resources.MissingManifestResourceException("String " & index & " of links.aspx is not shipped with the application.")
    End Function

End Module
