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
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "pluginCore.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    Friend ReadOnly WebRoot As String = If(Environment.GetEnvironmentVariable("PLUGINCORE_WWW"), "/tmp/pluginCore-www")
    Friend ReadOnly WebUrl As String = If(Environment.GetEnvironmentVariable("PLUGINCORE_URL"), "http://127.0.0.1:18050")

    Friend Function NewPlugin(command As String) As pluginCore.comClass
        Dim plugin As New pluginCore.comClass
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
        pluginCore.modCommon.gCommandName = command
        pluginCore.modCommon.gError = False
        pluginCore.modCommon.gUpdatedVariables.Rows.Clear()
        Return plugin
    End Function

    ''' <summary>Data as the engine passes it: slot 0 is the command, the setup fields follow.</summary>
    Friend Function Data(ParamArray fields() As String) As String()
        Return New String() {""}.Concat(fields).ToArray()
    End Function

    Friend Function ErrorMessage(plugin As pluginCore.comClass) As String
        Return plugin.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>Everything the plugin wrote to its workflow logs so far.</summary>
    Friend Function WorkflowLog() As String
        If Not Directory.Exists(LogDir) Then Return ""
        Return String.Join(vbLf, Directory.GetFiles(LogDir, "*.log", SearchOption.AllDirectories).Select(Function(f) File.ReadAllText(f)))
    End Function

    Friend Function NewDir(name As String) As String
        Dim dir As String = Path.Combine(Work, name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

End Module
