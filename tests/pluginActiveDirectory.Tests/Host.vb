Imports System.IO
Imports System.DirectoryServices
Imports Xunit

' The plugin keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the engine's part: builds the settings tables as 032 modCommonAll does and hands them to a new
''' comClass as the run path (modCommonDaemons.9) does; tests then call the run module that Execute calls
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
        plugin.Settings = Settings()
        plugin.SettingsDB = SettingsDB()
        plugin.SettingsRuntime = SettingsRuntime()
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

    Private Function Settings() As DataTable
        Dim t As New DataTable
        For Each c As String In {"Instance", "Pool", "AllLog", "LogDirectory", "ACRlist"}
            t.Columns.Add(c, GetType(String))
        Next
        For Each c As String In {"BackgroundLogging", "ACR", "LogAll", "AllowAddVar", "AllowAddSharedVar"}
            t.Columns.Add(c, GetType(Boolean))
        Next
        t.Rows.Add(t.NewRow)
        t.Rows(0)("Instance") = "1" : t.Rows(0)("Pool") = "" : t.Rows(0)("AllLog") = "All.log" : t.Rows(0)("LogDirectory") = LogDir
        t.Rows(0)("ACRlist") = "" : t.Rows(0)("BackgroundLogging") = False : t.Rows(0)("ACR") = False : t.Rows(0)("LogAll") = False
        t.Rows(0)("AllowAddVar") = True : t.Rows(0)("AllowAddSharedVar") = True
        Return t
    End Function

    Private Function SettingsDB() As DataTable
        Dim t As New DataTable
        t.Columns.Add("MonitorWarning", GetType(Boolean)) : t.Columns.Add("MonitorError", GetType(Boolean))
        t.Columns.Add("Title", GetType(String)) : t.Columns.Add("LogErrors", GetType(Boolean)) : t.Columns.Add("DBlogConfig", GetType(String))
        t.Rows.Add(False, False, "", False, "")
        Return t
    End Function

    Private Function SettingsRuntime() As DataTable
        Dim t As New DataTable
        For Each c As String In {"EnableLogging", "AutoLog", "PostRecordDataSet", "PostRecordData", "CollectErrors", "SetupCanceled", "DBO", "Log2Database"}
            t.Columns.Add(c, GetType(Boolean))
        Next
        For Each c As String In {"RecordDataSetName", "RecordDataName", "RecordDataTableName", "ErrorList", "ErrorMessage", "SetupData", "WorkflowName", "WorkflowID", "PresetList", "LogTable"}
            t.Columns.Add(c, GetType(String))
        Next
        t.Columns.Add("ErrorCounter", GetType(Short))
        Dim r As DataRow = t.NewRow
        For Each c As DataColumn In t.Columns
            r(c) = If(c.DataType Is GetType(Boolean), CObj(False), If(c.DataType Is GetType(Short), CObj(0S), CObj("")))
        Next
        r("EnableLogging") = True : r("AutoLog") = True : r("WorkflowName") = "Tests" : r("WorkflowID") = "1"
        t.Rows.Add(r)
        Return t
    End Function
End Module
