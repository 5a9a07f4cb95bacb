Imports System.Runtime.InteropServices

<Runtime.InteropServices.ComVisible(False)> Friend Class clsCredential
    ''' <summary>
    ''' Every field starts as an empty string, so a new instance holds no Nothing values.
    ''' </summary>
    Public colUNCpath As String = ""
    Public colDriveLetter As String = ""
    Public colUsername As String = ""
    Public colPassword As String = ""
    Public colDescription As String = ""

End Class
