<Runtime.InteropServices.ComVisible(False)> Friend Class clsDirectory
    Public strDirectory As String = ""

End Class
