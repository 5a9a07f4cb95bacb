' Accessor of the hidden string table of the page classes of filemanager.aspx and procesmonitor.aspx: the table was a resource of the precompiled site and is not part of this code, so every lookup fails.
Partial Friend Class A

    Friend Class J
        Friend Shared Function B(ByVal index As Integer) As String
            Throw New Resources.MissingManifestResourceException("String " & index & " of the page is not shipped with the application.")
        End Function
    End Class

End Class
