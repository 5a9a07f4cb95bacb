Imports System.IO
Imports MySql.Data.MySqlClient

''' <summary>
''' Plays the engine's part: hands the settings tables to a new comClass as Trigger_EXTERNAL (032
''' modCommonDaemons.ExternalTrigger) does and prepares the run as Execute does once the engine has found the trigger
''' registered. Tests then call the run function Execute calls, modQuery.TriggerQuery.
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "triggerQuery.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    Friend ReadOnly MySqlServer As String = Env("MYSQL_HOST", "127.0.0.1") & ":" & Env("MYSQL_PORT", "3306")
    Friend ReadOnly MySqlDatabase As String = Env("MYSQL_DB", "testdb")
    Friend ReadOnly MySqlUser As String = Env("MYSQL_USER", "test")
    Friend ReadOnly MySqlPassword As String = Env("MYSQL_PASSWORD", "test")

    Private Function Env(name As String, fallback As String) As String
        Return If(Environment.GetEnvironmentVariable(name), fallback)
    End Function

    Friend Function NewTrigger() As triggerQuery.comClass
        Dim trigger As New triggerQuery.comClass
        trigger.Settings = Settings(LogDir)
        trigger.SettingsRuntime = SettingsRuntime()
        trigger.SettingsDB = SettingsDB()
        triggerQuery.modCommon.gErrorList = New Collection
        triggerQuery.modCommon.bInteractive = False
        Return trigger
    End Function

    Friend Function ErrorMessage(trigger As triggerQuery.comClass) As String
        Return trigger.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>The setup data as the engine splits it: MAXDATA + 1 fields, timeouts in 24 and 25.</summary>
    Friend Function NewData(driver As String, query As String) As String()
        Dim d(75) As String
        For i As Integer = 0 To d.Length - 1
            d(i) = ""
        Next
        d(0) = "Query" : d(1) = driver : d(17) = query : d(24) = "30" : d(25) = "60"
        Return d
    End Function

    Friend Function MySqlData(query As String) As String()
        Dim d As String() = NewData("MySQL", query)
        d(31) = MySqlServer : d(32) = MySqlDatabase : d(33) = MySqlUser : d(34) = MySqlPassword
        Return d
    End Function

    ''' <summary>NUMREC: the row count compared (EQ, GE, LE) with a number.</summary>
    Friend Function Numrec(d As String(), comparison As String, count As Integer) As String()
        d(18) = "NUMREC" : d(19) = comparison : d(20) = count.ToString()
        Return d
    End Function

    ''' <summary>COLDATA: a column's value in the first row, or in any row.</summary>
    Friend Function Coldata(d As String(), column As String, value As String, anyRow As Boolean) As String()
        d(18) = "COLDATA" : d(21) = column : d(22) = value : d(23) = If(anyRow, "1", "0")
        Return d
    End Function

    Friend Sub MySqlRun(ParamArray statements() As String)
        Dim cs As String = String.Format("server={0};port={1};database={2};uid={3};pwd={4};SslMode=None", Env("MYSQL_HOST", "127.0.0.1"), Env("MYSQL_PORT", "3306"), MySqlDatabase, MySqlUser, MySqlPassword)
        Using con As New MySqlConnection(cs)
            con.Open()
            For Each sql As String In statements
                Using cmd As New MySqlCommand(sql, con)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

End Module
