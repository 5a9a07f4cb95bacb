Imports System.IO.File

<Runtime.InteropServices.ComVisible(False)> Friend Class clsSchemaEntry
    Public strName As String
    Public strFormat As String
    Public strSeparator As String
    Public strEncoding As String = "Default"
    ''' <summary>
    ''' Created with each instance, so it starts empty rather than Nothing and can be added to
    ''' directly.
    ''' </summary>
    Public cColumns As New Collection 'of clsColumn

End Class
