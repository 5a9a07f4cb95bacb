''' <summary>
''' Wraps one DataSet and one DataTable, each named after the product's short name, with an open
''' flag and error text; Close disposes both.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Friend Class clsRecordset

    Public ReadDataset As New DataSet(gInfo.ProductNameShort & "_DataSet")
    Public rsTable1 As New DataTable(gInfo.ProductNameShort & "_DataTable")
    Public isOpen As Boolean = True
    Public ErrorMessage As String = ""

    Public Sub Close()

        If rsTable1 IsNot Nothing Then rsTable1.Dispose()
        If ReadDataset IsNot Nothing Then ReadDataset.Dispose()

    End Sub

End Class
