Imports System.IO
Imports Xunit

' The plugin keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the engine's part: builds the settings tables the way 032 modCommonAll does, hands them to a new
''' comClass as the run path (modCommonDaemons.9) does, and prepares a run as Execute does once the licence
''' check has passed. Tests then call the run module that Execute would call.
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "pluginWebServices.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    ''' <summary>moto_server (.ci/services.d/moto.sh): S3 through the commands' service URL, Glacier through AWS_ENDPOINT_URL.</summary>
    Friend ReadOnly MotoUrl As String = If(Environment.GetEnvironmentVariable("AWS_ENDPOINT_URL"), "http://127.0.0.1:18063")
    Friend Const AccessKey As String = "testing"
    Friend Const SecretKey As String = "testing"

    Friend Function NewPlugin(command As String) As pluginWebServices.comClass
        ' The Glacier stand-in, like the SDK, finds the endpoint in the environment.
        If Environment.GetEnvironmentVariable("AWS_ENDPOINT_URL") Is Nothing Then Environment.SetEnvironmentVariable("AWS_ENDPOINT_URL", MotoUrl)
        Dim plugin As New pluginWebServices.comClass
        plugin.Settings = Settings()
        plugin.SettingsDB = SettingsDB()
        plugin.SettingsRuntime = SettingsRuntime()
        pluginWebServices.modCommon.gCommandName = command
        pluginWebServices.modCommon.gError = False
        pluginWebServices.modCommon.gUpdatedVariables.Rows.Clear()
        pluginWebServices.modCommon.gRecordData = New DataTable
        pluginWebServices.modCommon.gRecordDataSet = New DataSet
        Return plugin
    End Function

    ''' <summary>Data as the engine passes it: slot 0 is the command, the setup fields follow, padded to MAXDATA.</summary>
    Friend Function Data(ParamArray fields() As String) As String()
        Dim d As String() = New String() {""}.Concat(fields).ToArray()
        ReDim Preserve d(pluginWebServices.modCommon.MAXDATA)
        Return d
    End Function

    ''' <summary>The value a run saved for a variable (as the host reads UpdatedVariables).</summary>
    Friend Function Variable(plugin As pluginWebServices.comClass, name As String) As String
        Dim row As DataRow = plugin.UpdatedVariables.Rows.Cast(Of DataRow)().LastOrDefault(Function(r) r("varName").ToString() = name)
        Return If(row Is Nothing, Nothing, row("varValue").ToString())
    End Function

    Friend Function ErrorMessage(plugin As pluginWebServices.comClass) As String
        Return plugin.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    Friend Function NewDir(name As String) As String
        Dim dir As String = Path.Combine(Work, name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Friend Function Unique(prefix As String) As String
        Return prefix & "-" & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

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
