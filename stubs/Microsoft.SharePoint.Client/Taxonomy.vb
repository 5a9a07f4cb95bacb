' Stand-in for the SharePoint client object model's managed metadata (Microsoft.SharePoint.Client.Taxonomy): empty objects; ClientContext.ExecuteQuery refuses to load them.
Namespace Microsoft.SharePoint.Client.Taxonomy

    Public Class TaxonomySession
        Public Shared Function GetTaxonomySession(ByVal context As ClientContext) As TaxonomySession
            Return New TaxonomySession
        End Function

        Public Function GetDefaultSiteCollectionTermStore() As TermStore
            Return New TermStore
        End Function
    End Class

    Public Class TermStore
        Public ReadOnly Property Groups As New TermGroupCollection
    End Class

    Public Class TermGroupCollection
        Public Function GetByName(ByVal name As String) As TermGroup
            Return New TermGroup
        End Function
    End Class

    Public Class TermGroup
        Public ReadOnly Property TermSets As New TermSetCollection
    End Class

    Public Class TermSetCollection
        Inherits List(Of TermSet)
    End Class

    Public Class TermSet
        Public Property Name As String
        Public ReadOnly Property Terms As New TermCollection

        Public Function GetAllTerms() As TermCollection
            Return New TermCollection
        End Function
    End Class

    Public Class TermCollection
        Inherits List(Of Term)
    End Class

    Public Class Term
        Public Property Name As String
        Public Property Id As Guid
        Public Property PathOfTerm As String
        Public ReadOnly Property CustomProperties As New Dictionary(Of String, String)
    End Class

End Namespace
