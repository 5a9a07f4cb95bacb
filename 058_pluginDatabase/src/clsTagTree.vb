''' <summary>
''' One line of a stored XML configuration (table TAGTREE, in the order of rIndex): Tag is the line's
''' text (an XML tag with {recordset!field} placeholders, or a "QUERY:n:sql" / "MOVENEXT:n" step) and
''' Offset its indent level, 1 being the top.
''' </summary>
Friend Class clsTagTree
    Public Offset As Integer = 1
    Public Tag As String = ""
End Class
