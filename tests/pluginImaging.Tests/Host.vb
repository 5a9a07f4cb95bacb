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
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "pluginImaging.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")

    Friend Function NewPlugin(command As String) As pluginImaging.comClass
        Dim plugin As New pluginImaging.comClass
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
        pluginImaging.modCommon.gCommandName = command
        pluginImaging.modCommon.gError = False
        pluginImaging.modCommon.gUpdatedVariables.Rows.Clear()
        Return plugin
    End Function

    ''' <summary>Data as the engine passes it: slot 0 is the command, the setup fields follow.</summary>
    Friend Function Data(ParamArray fields() As String) As String()
        Return New String() {""}.Concat(fields).ToArray()
    End Function

    ''' <summary>The value the last run saved to the workflow variable &lt;name&gt;.</summary>
    Friend Function Variable(plugin As pluginImaging.comClass, name As String) As String
        Return plugin.UpdatedVariables.Rows.Cast(Of DataRow)().Last(Function(r) r("varName").ToString() = "<" & name & ">")("varValue").ToString()
    End Function

    Friend Function ErrorMessage(plugin As pluginImaging.comClass) As String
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
