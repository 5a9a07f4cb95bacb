' Reads class metadata rows through the shared SQL Server connection ImpCN into a ListDictionary
' of MetaObject keyed by ClassID. NZS turns null fields into empty text along the way.
Imports System.Collections.Specialized
Imports MySql.Data.MySqlClient

Module Handler
    Private Trcctx As String = "Handler."

    'Connection to SQL-Database
	Public ImpCN As SqlClient.SqlConnection

    Public Function GetMetaObjects() As ListDictionary

        Dim list As New ListDictionary

        Dim Readmode As Data.CommandBehavior = CommandBehavior.Default

        ' With no connection assigned, an empty list comes back and no query runs.
        If ImpCN Is Nothing Then Return list

        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = ImpCN
        cmd.CommandType = CommandType.Text
        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
            cmd.CommandText = cmd.CommandText

            dr = cmd.ExecuteReader(Readmode)
            Do While dr.Read
                ' A DBNull ClassID becomes the key "", so a second such row collides with it.
                Dim classID As String = NZS(dr("ClassID"))
                Dim mo As New MetaObject
                mo.Name = NZS(dr("Name"))
                mo.ObjectID = classID
                ' CInt throws on a DBNull ClassType, ending the read.
                Dim objtype As Integer = CInt(dr("ClassType"))
                mo.ObjectType = objtype
                ' A duplicate ClassID makes Add throw, and the exception is passed on to the
                ' caller.
                list.Add(classID, mo)
            Loop
        Finally
            ' The Finally block closes the reader even when Add or a conversion throws.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try
        Return list
	End Function

    ' A database field as text: Null (DBNull or Nothing) becomes "".
    Public Function NZS(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return value.ToString
    End Function

End Module
