Imports System.Security.Cryptography

<Runtime.InteropServices.ComVisible(False)> Friend Class clsUser

    Public account As clsUserRights
    Public logonTime As Date
    Public computerName As String
    Public sessionID As String
    ''' <summary>
    ''' Only Message has an initializer; the other fields start as Nothing or the default date.
    ''' </summary>
    Public Message As String = ""

End Class
