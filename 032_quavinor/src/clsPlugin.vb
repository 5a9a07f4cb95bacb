''' <summary>
''' Plain record describing one plugin, with string metadata, a registration flag and an untyped
''' Control reference that stays Nothing until a caller assigns it.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Friend Class clsPlugin
    Public classPath As String = ""
    Public Author As String = ""
    Public MetaData As String = ""
    Public Info As String = ""
    Public APIkey As String = ""
    Public Version As String = ""
    Public Registered As Boolean = False
    Public MyKey As String = ""
    Public Category As String = ""
    Public ControlName As String = ""
    Public Control As Object = Nothing
    Public Command As String = ""
    Public isInternal As Boolean = False
End Class
