<Runtime.InteropServices.ComVisible(False)> Friend Class clsDirectory
    Public strDirectory As String = ""
    Public MyKey As String = Nothing ' key SortCollection re-inserts the entry under: none, as ListBackupFiles adds it

End Class
