' Stand-in for WMI (System.Management): a query for all properties of one WMI class, and a searcher made from a query alone.
Namespace System.Management

    Public Class SelectQuery
        Inherits ObjectQuery
        Public Sub New(className As String)
            MyBase.New("select * from " & className)
        End Sub
    End Class

    Partial Public Class ManagementObjectSearcher
        Public Sub New(query As ObjectQuery)
            _query = query.QueryString
        End Sub
    End Class

End Namespace
