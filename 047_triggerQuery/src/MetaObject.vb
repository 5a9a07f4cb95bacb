' Written from its callers (Handler.GetMetaObjects, DBServices.GetSettings): one class row of the database's class list.
Public Class MetaObject
    Public Name As String
    Public ObjectID As String
    Public ObjectType As Integer
End Class
