Imports System.IO
Imports Xunit

' The plugin keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the engine's part: builds the settings tables the way 032 modCommonAll does, hands them to a new
''' comClass as the run path (modCommonDaemons.RunCommandsSubSub) does, and prepares a run as Execute does once the licence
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
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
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

End Module
