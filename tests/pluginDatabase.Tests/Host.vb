Imports System.IO
Imports MySql.Data.MySqlClient
Imports Xunit

' The plugin keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the engine's part: builds the settings tables as 032 modCommonAll does and hands them to a new
''' comClass as the run path (modCommonDaemons.RunCommandsSubSub) does; tests then call the run module that Execute calls
''' once the licence check has passed. The databases are the shared MariaDB (.ci/services.d/mariadb.sh) and
''' its ODBC data sources (.ci/services.d/pluginDatabase.sh).
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "pluginDatabase.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    Friend ReadOnly Dsn As String = If(Environment.GetEnvironmentVariable("PLUGINDATABASE_DSN"), "PLUGINDB058")
    Friend ReadOnly DbUser As String = If(Environment.GetEnvironmentVariable("MYSQL_USER"), "test")
    Friend ReadOnly DbPassword As String = If(Environment.GetEnvironmentVariable("MYSQL_PASSWORD"), "test")
    Private ReadOnly ConnectionString As String = "Server=" & If(Environment.GetEnvironmentVariable("MYSQL_HOST"), "127.0.0.1") &
        ";Port=" & If(Environment.GetEnvironmentVariable("MYSQL_PORT"), "3306") & ";Database=" & If(Environment.GetEnvironmentVariable("MYSQL_DB"), "testdb") &
        ";Uid=" & DbUser & ";Pwd=" & DbPassword & ";SslMode=None"

    Friend Function NewPlugin(command As String) As pluginDatabase.comClass
        Dim plugin As New pluginDatabase.comClass
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
        pluginDatabase.modCommon.gCommandName = command
        pluginDatabase.modCommon.gError = False
        pluginDatabase.modCommon.gUpdatedVariables.Rows.Clear()
        Return plugin
    End Function

    ''' <summary>Data as the engine passes it: MAXDATA+1 fields, slot 0 the command, the setup fields by index.</summary>
    Friend Function Data(ParamArray fields() As Object) As String()
        Dim d(pluginDatabase.modCommon.MAXDATA) As String
        For i As Integer = 0 To d.Length - 1
            d(i) = ""
        Next
        For i As Integer = 0 To fields.Length - 1 Step 2
            d(CInt(fields(i))) = CStr(fields(i + 1))
        Next
        Return d
    End Function

    Friend Function ErrorMessage(plugin As pluginDatabase.comClass) As String
        Return plugin.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    Friend Function NewDir(name As String) As String
        Dim dir As String = Path.Combine(Work, name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Runs SQL on the test database (several statements may be given at once).</summary>
    Friend Sub Sql(text As String, ParamArray parameters() As MySqlParameter)
        Using con As New MySqlConnection(ConnectionString)
            con.Open()
            Using cmd As New MySqlCommand(text, con)
                cmd.Parameters.AddRange(parameters)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Module
