Namespace ASP
Partial Public Class admin_aspx

    ''' <summary>The page's local resources (App_LocalResources/admin.aspx.resx) that admin.VariableEditor's controls read
    ''' by key, as a meta:resourcekey does.</summary>
    Private ReadOnly Property resources As LocalResources
        Get
            Return New LocalResources(Me)
        End Get
    End Property

    Private Class LocalResources
        Private ReadOnly mPage As admin_aspx

        Public Sub New(ByVal page As admin_aspx)
            mPage = page
        End Sub

        Public Function GetString(ByVal key As String) As String
            Return Convert.ToString(mPage.GetLocalResourceObject(key))
        End Function
    End Class

End Class
End Namespace
