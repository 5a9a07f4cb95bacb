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
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "pluginNetwork.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")

    Friend Function NewPlugin(command As String) As pluginNetwork.comClass
        Dim plugin As New pluginNetwork.comClass
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
        pluginNetwork.modCommon.gCommandName = command
        pluginNetwork.modCommon.gError = False
        pluginNetwork.modCommon.gUpdatedVariables.Rows.Clear()
        Return plugin
    End Function

    ''' <summary>Data as the engine passes it: slot 0 is empty (the data string starts with the separator), the setup fields follow.</summary>
    Friend Function Data(ParamArray fields() As String) As String()
        Return New String() {""}.Concat(fields).ToArray()
    End Function

    ''' <summary>The value the command handed back for a variable (as the engine reads UpdatedVariables).</summary>
    Friend Function UpdatedVariable(plugin As pluginNetwork.comClass, name As String) As String
        Return plugin.UpdatedVariables.Rows.Cast(Of DataRow)().Where(Function(r) r("varName").ToString() = name).Select(Function(r) r("varValue").ToString()).SingleOrDefault()
    End Function

    Friend Function ErrorMessage(plugin As pluginNetwork.comClass) As String
        Return plugin.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

End Module
