Imports System.Security.Cryptography
Imports System.ServiceModel

<Runtime.InteropServices.ComVisible(False)> Friend Class clsUserRights

    ''' <summary>
    ''' Each new instance calls GetMachineID while it is being constructed.
    ''' </summary>
    Public machineID As String = GetMachineID()
    Public Administrator As Boolean
    ''' <summary>
    ''' These explicit False values match the default of the other Booleans, so every right starts
    ''' off until it is set.
    ''' </summary>
    Public ManageAccounts As Boolean = False
    Public ChangePassword As Boolean = False
    Public SaveConfiguration As Boolean
    Public ManageServices As Boolean
    Public QueryDatabase As Boolean
    Public CreateWorkflows As Boolean
    Public DeleteWorkflows As Boolean
    Public EditVariables As Boolean
    Public EditSharedVariables As Boolean
    Public ViewVariables As Boolean
    Public ViewSharedVariables As Boolean
    Public ManageDatabases As Boolean
    Public AuthorizedDaemons As String = ""
    Public AuthorizedServers As String = ""
    Public Password As String = ""
    Public Username As String = ""
    ''' <summary>
    ''' Enabled also starts False, so a new account is disabled until it is set.
    ''' </summary>
    Public Enabled As Boolean
    Public Description As String = ""
    Public MultiInstance As Boolean
    ''' <summary>
    ''' Created per instance, so it starts empty rather than Nothing.
    ''' </summary>
    Public colServers As New Collection

End Class
