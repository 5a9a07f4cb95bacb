' Stand-in for System.DirectoryServices.AccountManagement, the member test the engine's AD operators call (PrincipalCollection.Contains): the principal's entry is one of the group's "member" values.
Namespace System.DirectoryServices.AccountManagement

    Partial Public Class PrincipalCollection
        Public Function Contains(principal As Principal) As Boolean
            Dim path As String = CType(principal.GetUnderlyingObject(), DirectoryEntry).Path
            Dim dn As String = path.Substring(path.IndexOf("/"c, path.IndexOf("//") + 2) + 1)
            For Each member As Object In CType(_group.GetUnderlyingObject(), DirectoryEntry).Properties("member")
                If String.Equals(member.ToString(), dn, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function
    End Class

End Namespace
