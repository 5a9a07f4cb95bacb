Imports System.IO
Imports System.DirectoryServices
Imports Xunit

' The plugin keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the engine's part: builds the settings tables as 032 modCommonAll does and hands them to a new
''' comClass as the run path (modCommonDaemons.RunCommandsSubSub) does; tests then call the run module that Execute calls
''' once the licence check has passed. The directory is the slapd of .ci/services.d/slapd.sh (domain
''' "localhost", AD-like schema), reached as the plugin reaches a domain: LDAP://&lt;domain&gt;/&lt;dn&gt; with a login.
''' </summary>
Friend Module Host
    Friend ReadOnly LogDir As String = Path.Combine(Path.GetTempPath(), "pluginActiveDirectory.Tests", "log")
    Friend ReadOnly Domain As String = If(Environment.GetEnvironmentVariable("LDAP_DOMAIN"), "localhost")
    Friend ReadOnly Base As String = If(Environment.GetEnvironmentVariable("LDAP_BASE"), "dc=localhost")
    Friend ReadOnly Admin As String = If(Environment.GetEnvironmentVariable("LDAP_ADMIN_DN"), "cn=admin,dc=localhost")
    Friend ReadOnly AdminPassword As String = If(Environment.GetEnvironmentVariable("LDAP_ADMIN_PASSWORD"), "admin067")

    Friend Function NewPlugin(command As String) As pluginActiveDirectory.comClass
        Dim plugin As New pluginActiveDirectory.comClass
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
        pluginActiveDirectory.modCommon.gCommandName = command
        pluginActiveDirectory.modCommon.gError = False
        pluginActiveDirectory.modCommon.gUpdatedVariables.Rows.Clear()
        Return plugin
    End Function

    ''' <summary>Data as the engine passes it: MAXDATA+1 fields, slot 0 the command, the setup fields by index.</summary>
    Friend Function Data(ParamArray fields() As Object) As String()
        Dim d(pluginActiveDirectory.modCommon.MAXDATA) As String
        For i As Integer = 0 To d.Length - 1
            d(i) = ""
        Next
        For i As Integer = 0 To fields.Length - 1 Step 2
            d(CInt(fields(i))) = CStr(fields(i + 1))
        Next
        Return d
    End Function

    Friend Function ErrorMessage(plugin As pluginActiveDirectory.comClass) As String
        Return plugin.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>The directory entry at dn, bound as the directory's administrator.</summary>
    Friend Function Entry(dn As String) As DirectoryEntry
        Return New DirectoryEntry("LDAP://" & Domain & "/" & dn, Admin, AdminPassword)
    End Function

    Friend Function Exists(dn As String) As Boolean
        Try
            Entry(dn).RefreshCache()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Function Attr(dn As String, name As String) As String
        Dim v As Object = Entry(dn).Properties(name).Value
        Return If(v Is Nothing, Nothing, v.ToString())
    End Function

    ' An entry the test puts in place itself (DirectoryEntries.Add under Mono does not write the class).
    Friend Sub Add(parent As String, rdn As String, objectClass As String, ParamArray attrs() As String)
        Dim e As DirectoryEntry = Entry(parent).Children.Add(rdn, objectClass)
        e.Properties("objectClass").Value = objectClass
        For i As Integer = 0 To attrs.Length - 1 Step 2
            e.Properties(attrs(i)).Value = attrs(i + 1)
        Next
        e.CommitChanges()
    End Sub

    Friend Sub Remove(dn As String)
        If Exists(dn) Then Entry(dn).DeleteTree()
    End Sub

End Module
