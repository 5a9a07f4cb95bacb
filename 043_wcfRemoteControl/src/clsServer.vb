Imports System.Security.Cryptography

<Runtime.InteropServices.ComVisible(False)> Friend Class clsServer
    ''' <summary>
    ''' Holds a server name and the rights granted on it; Boolean flags without initializers start
    ''' False, and authorized daemons are kept as a single string.
    ''' </summary>
    Public Server As String = ""
    Public AuthorizedDaemons As String = ""
    Public Administrator As Boolean
    Public SaveConfiguration As Boolean
    Public ManageDaemons As Boolean
    Public InteractiveQuery As Boolean
    Public AllowMulti As Boolean
    Public CreateWorkflows As Boolean
    Public DeleteWorkflows As Boolean
    Public EditVariables As Boolean
    Public ViewVariables As Boolean
    Public ViewSharedVariables As Boolean
    Public ManageDatabases As Boolean
    Public ManageAccounts As Boolean

End Class
