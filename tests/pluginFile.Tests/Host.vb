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
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "pluginFile.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    Friend ReadOnly PrintSpool As String = Path.Combine(Work, "printer")

    ''' <summary>
    ''' The machine's settings for the outside programs: the stand-ins for lp (a folder printer), cmd.exe
    ''' (its copy command) and openfiles.exe (under WINDIR\System32) come first on the PATH.
    ''' </summary>
    Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(root, "stubs", "lp"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Dim stubs As String = Path.Combine(root, "stubs")
        Environment.SetEnvironmentVariable("PATH", Path.Combine(stubs, "lp") & Path.PathSeparator & Path.Combine(stubs, "cmd") & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("WINDIR", Path.Combine(stubs, "openfiles"))
        Environment.SetEnvironmentVariable("LP_SPOOL", PrintSpool)
    End Sub

    Friend Function NewPlugin(command As String) As pluginFile.comClass
        Dim plugin As New pluginFile.comClass
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
        pluginFile.modCommon.gCommandName = command
        pluginFile.modCommon.gError = False
        pluginFile.modCommon.gUpdatedVariables.Rows.Clear()
        Return plugin
    End Function

    ''' <summary>Data as the engine passes it: slot 0 is the command, the setup fields follow.</summary>
    Friend Function Data(ParamArray fields() As String) As String()
        Return New String() {""}.Concat(fields).ToArray()
    End Function

    Friend Function ErrorMessage(plugin As pluginFile.comClass) As String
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
