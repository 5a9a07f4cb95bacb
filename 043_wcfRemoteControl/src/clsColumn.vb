''' <summary>
''' Holds one column's name, data type and size.
''' </summary>
<Runtime.InteropServices.ComVisible(False)> Friend Class clsColumn
    Public colName As String
    Public colDataType As String
    Public colDataSize As Integer
End Class
