Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Xunit
Imports quavinor

''' <summary>
''' The database, record set and tracking commands, run by the engine's command runner on database presets:
''' MariaDB through the MySQL driver (.ci/services.d/mariadb.sh) and a text file through the Text driver.
''' The database licence (gInfo.DBO) is set as the licensed start sets it (Host.Start).
''' </summary>
Public Class DatabaseTests

    ''' <summary>A [DATABASES] preset line: name, driver, mdb, dsn, uid, pwd, db, timeouts, description, server, flags.</summary>
    Private Shared Function Preset(name As String, driver As String, mdb As String, uid As String, pwd As String, db As String, server As String, Optional dsn As String = "") As String
        Return "DATABASE=" & String.Join(MASTER_SEP_6, name, driver, mdb, dsn, uid, pwd, db, "30", "60", name, server, "False", "False", "False") & vbCrLf
    End Function

    Private Shared Function MariaDb(name As String) As String
        Return Preset(name, "MYSQL", "", MySqlUser, MySqlPassword, MySqlDatabase, MySqlServer)
    End Function

    ''' <summary>
    ''' Open a preset, query into a record set, move and ForEach through it, write it to a file, export it, import an
    ''' Excel sheet into a table, roll back a transaction and close the handle.
    ''' </summary>
    <Fact>
    Public Sub RecordSetWorkflowOnMariaDb()
        MySqlRun("DROP TABLE IF EXISTS q032_customers", "DROP TABLE IF EXISTS q032_import",
                 "CREATE TABLE q032_customers (id INT PRIMARY KEY, name VARCHAR(40), city VARCHAR(40))",
                 "INSERT INTO q032_customers VALUES (1, 'Ann', 'Oslo'), (2, 'Bob', 'Rome'), (3, 'Cid', 'Oslo')")
        Dim dir As String = NewDir("database")
        Dim trace As String = Path.Combine(dir, "trace.txt"), output As String = Path.Combine(dir, "customers.txt")
        Dim export As String = Path.Combine(dir, "export.csv"), sheet As String = Path.Combine(dir, "prices.xlsx")
        Using xlsx As New OfficeOpenXml.ExcelPackage(New FileInfo(sheet))
            Dim ws = xlsx.Workbook.Worksheets.Add("Prices")
            ws.Cells("A1").Value = "code" : ws.Cells("B1").Value = "price"
            ws.Cells("A2").Value = "X1" : ws.Cells("B2").Value = "10"
            ws.Cells("A3").Value = "Y2" : ws.Cells("B3").Value = "25"
            xlsx.Save()
        End Using
        Dim output2File As String() = Enumerable.Repeat("", 63).ToArray()
        output2File(0) = "TESTDB" : output2File(3) = "1" : output2File(9) = "1" : output2File(10) = output : output2File(11) = ";" : output2File(12) = "1"
        Load(Workflow("Database", 10, "TIME", "60", "",
                      Cmd("OpenDatabase", "TESTDB"),
                      Cmd("QueryDatabase", "TESTDB", "SELECT id, name, city FROM q032_customers ORDER BY id;", "0", "", "", "0", "0", "", "", "0", "0"),
                      Cmd("rsMoveNext", "TESTDB"),
                      Cmd("Write2File", trace, "next <RS:READ:TESTDB:name>}={", "1", "0", "1", "UTF8 NoBOM"),
                      Cmd("rsMoveTo", "TESTDB", "city", "Oslo"),
                      Cmd("Write2File", trace, "found <RS:READ:TESTDB:name> of <RS:COUNT:TESTDB>}={", "1", "0", "1", "UTF8 NoBOM"),
                      Cmd("ForEach", "PLUGIN", "", "", "Write2File", AppendLine(trace, "each <RS:READ:TESTDB:name> <ForEachValue>"), "rs", "", "", "TESTDB", "city", "", "", "<ForEachValue>", "", "", "", "0", "", "", "0"),
                      Cmd("rsOutput2File", output2File),
                      Cmd("rsExport2File", "TESTDB", "CSV", export, "0"),
                      Cmd("Excel2DB", sheet, "Prices", "EXPORT", "SHEET", "0", "1", "0", "", "1", "", "0", ""),
                      Cmd("rsOutput2Database", "SHEET", "TESTDB", "q032_import", "CREATE", "0", "", "", "", "", "0", "", "0", "0", "0", "0", "", "0"),
                      Cmd("BeginTransaction", "TESTDB"),
                      Cmd("QueryDatabase", "TESTDB", "INSERT INTO q032_customers VALUES (4, 'Dan', 'Oslo');", "0", "", "", "0", "0", "", "", "0", "0"),
                      Cmd("RollbackTransaction", "TESTDB"),
                      Cmd("CloseHandle", "TESTDB")),
             "[DATABASES]" & vbCrLf & MariaDb("TESTDB"), registered:={"pluginCore"})
        Assert.True(Run("Database"))
        Assert.Equal({"next Bob", "found Ann of 3", "each Ann Oslo", "each Bob Rome", "each Cid Oslo"}, File.ReadAllLines(trace))
        Assert.Equal({"id;name;city", "1;Ann;Oslo", "2;Bob;Rome", "3;Cid;Oslo"}, File.ReadAllLines(output))
        Assert.Contains("Cid", File.ReadAllText(export))
        Assert.Equal("X1=10,Y2=25", MySqlScalar("SELECT GROUP_CONCAT(CONCAT(code, '=', price) ORDER BY code) FROM q032_import").ToString())
        Assert.Equal(3L, Convert.ToInt64(MySqlScalar("SELECT COUNT(*) FROM q032_customers")))
        Assert.False(HandleUsed("TESTDB"))
        Assert.DoesNotContain("[2][WF010]", WorkflowLog(10, "Database"))
    End Sub

    ''' <summary>The Text driver: a delimited file described by its schema.ini, queried into a record set.</summary>
    <Fact>
    Public Sub QueryOnTheTextDriver()
        Dim dir As String = NewDir("text")
        File.WriteAllText(Path.Combine(dir, "schema.ini"), "[orders.txt]" & vbCrLf & "Format=Delimited(,)" & vbCrLf & "Encoding=Default" & vbCrLf &
                          "Col1=id Integer Width 4" & vbCrLf & "Col2=status Char Width 20" & vbCrLf & "Col3=amount Integer Width 6" & vbCrLf & vbCrLf)
        File.WriteAllText(Path.Combine(dir, "orders.txt"), "1,closed,10" & vbCrLf & "2,open,20" & vbCrLf & "3,open,30" & vbCrLf)
        Dim trace As String = Path.Combine(dir, "trace.txt")
        Load(Workflow("Text", 11, "TIME", "60", "",
                      Cmd("OpenDatabase", "ORDERS"),
                      Cmd("QueryDatabase", "ORDERS", "SELECT * FROM orders WHERE status = 'open';", "0", "", "", "0", "0", "", "", "0", "0"),
                      Cmd("Write2File", trace, "<RS:COUNT:ORDERS> <RS:LIST:ORDERS:amount:+>", "0", "0", "1", "UTF8 NoBOM"),
                      Cmd("CloseHandle", "ORDERS")),
             "[DATABASES]" & vbCrLf & Preset("ORDERS", "TEXT", dir, "", "", "orders", ""), registered:={"pluginCore"})
        Assert.True(Run("Text"))
        Assert.Equal("2 20+30", File.ReadAllText(trace))
    End Sub

    ''' <summary>A tracking flow added and updated in the WEB database (its tables made in MariaDB beforehand).</summary>
    <Fact>
    Public Sub TrackingFlowAddedAndUpdated()
        MySqlRun("DROP TABLE IF EXISTS WEB_FLOWS", "DROP TABLE IF EXISTS WEB_STEPS", "DROP TABLE IF EXISTS WEB_LOG",
                 "CREATE TABLE WEB_LOG (colID int, colTimestamp datetime, colServer varchar(25), colDaemon int, colGroup varchar(50), colFlow varchar(200), colJobName varchar(1024), colStatus varchar(50), colProgress varchar(1024), colJobDone int, colStep1Timestamp datetime, colStep1Info varchar(1024), colStep2Timestamp datetime, colStep2Info varchar(1024))",
                 "CREATE TABLE WEB_FLOWS (colEnabled int, colServer varchar(20), colName varchar(200), colDescription varchar(1024), colGroup varchar(50), colSteps int, colStatus varchar(50), colDeleteJobs int, colQueueProgress int)",
                 "CREATE TABLE WEB_STEPS (colGroup varchar(50), colFlow varchar(200), colStep int, colDescription varchar(1024), colServer varchar(50), colDaemon int, colWorkflow varchar(200), colQueueProgress int, colQueue int, colBusy int, colStatus varchar(50), colDaemonStatus int, colLastFinished varchar(20))")
        Load(Workflow("Tracked", 12, "TIME", "60", "",
                      Cmd("TrackingAddFlow", "Orders", "Intake", "Order intake", "2", "0", "1" & MASTER_SEP_A & "Receive]#[2" & MASTER_SEP_A & "Book]#["),
                      Cmd("TrackingUpdateStep", "Orders", "Intake", "BUSY", "50", "2", "", "4"),
                      Cmd("TrackingUpdateFlow", "Orders", "Intake", "BUSY", "50", ""),
                      Cmd("TrackingUpdateJob", "Orders", "Intake", "1", "BUSY", "received", "in\order 7's.pdf"),
                      Cmd("TrackingUpdateJob", "Orders", "Intake", "2", "DONE", "booked", "in\order 7's.pdf")),
             "[DATABASES]" & vbCrLf & MariaDb("WEB"))
        Assert.True(Run("Tracked"))
        Assert.Equal("1 BUSY 50 2", MySqlScalar("SELECT CONCAT_WS(' ', colEnabled, colStatus, colQueueProgress, colSteps) FROM WEB_FLOWS WHERE colGroup='Orders' AND colName='Intake'").ToString())
        Assert.Equal("1:Receive:STOPPED, 2:Book:BUSY:4", MySqlScalar("SELECT GROUP_CONCAT(CONCAT_WS(':', colStep, colDescription, colStatus, colQueue) ORDER BY colStep SEPARATOR ', ') FROM WEB_STEPS WHERE colFlow='Intake'").ToString())
        ' one WEB_LOG line per job: the second step finds the job's line by its name (a backslash and a quote in it)
        Assert.Equal("1 in\order 7's.pdf received booked 1", MySqlScalar("SELECT CONCAT_WS(' ', COUNT(*), MAX(colJobName), MAX(colStep1Info), MAX(colStep2Info), MAX(colJobDone)) FROM WEB_LOG").ToString())
    End Sub

    ''' <summary>
    ''' The WEB preset on ODBC (.ci/services.d/pluginDatabase.sh's DSN on MariaDB; the session not strict, as SQL Server
    ''' takes the engine's CAST of a yyyyMMdd date that MariaDB refuses in strict mode).
    ''' </summary>
    Private Shared Function OdbcWeb() As String
        Return Preset("WEB", "ODBC", "", MySqlUser, MySqlPassword, MySqlDatabase & ";INITSTMT=SET sql_mode=NO_ENGINE_SUBSTITUTION", "", If(Environment.GetEnvironmentVariable("PLUGINDATABASE_DSN"), "PLUGINDB058"))
    End Function

    ''' <summary>
    ''' Auto-tracking on an ODBC WEB preset, whose "?" markers take the values in the order they stand: the daemon's
    ''' steps get the status, busy flag and queue the main loop's start gives them, each in its own column.
    ''' </summary>
    <Fact>
    Public Sub AutoTrackedStepsTakeTheirValuesOnOdbc()
        MySqlRun("DROP TABLE IF EXISTS WEB_STEPS",
                 "CREATE TABLE WEB_STEPS (colGroup varchar(50), colFlow varchar(200), colStep int, colDescription varchar(1024), colServer varchar(50), colDaemon int, colWorkflow varchar(200), colQueueProgress int, colQueue int, colBusy int, colStatus varchar(50), colDaemonStatus int, colLastFinished varchar(20))",
                 "INSERT INTO WEB_STEPS (colGroup, colFlow, colStep, colServer, colDaemon, colWorkflow, colQueueProgress, colQueue, colBusy, colStatus, colDaemonStatus) VALUES ('@System Tracking', 'Daemon01', 1, '" & Environment.MachineName & "', 1, 'Odbc', 0, 0, 0, 'IDLE', 1)")
        Load("[CONFIGURATION]" & vbCrLf & "AUTOTRACKING=True" & vbCrLf & "[DATABASES]" & vbCrLf & OdbcWeb())
        Engine("TrackingUpdateStatusSteps", "1", 1, "DONE", Nothing, False, False)
        Assert.Equal("DONE 1 1", MySqlScalar("SELECT CONCAT_WS(' ', colStatus, colBusy, colQueue) FROM WEB_STEPS WHERE colWorkflow='Odbc'").ToString())
    End Sub

    ''' <summary>
    ''' An auto-tracked run ends with its WEB_STEPS row DONE. The engine makes the table and the row at its start
    ''' (CheckUpdateWebDatabase, on the MySQL driver in SQL Server mode for the bracketed names: its other tables'
    ''' varchar(MAX) fail on MariaDB); the run goes through the ODBC preset.
    ''' </summary>
    <Fact>
    Public Sub AutoTrackedRunEndsDone()
        MySqlRun("DROP TABLE IF EXISTS WEB_STEPS", "DROP TABLE IF EXISTS WEB_FLOWS")
        Dim ini As String = Workflow("AutoTracked", 16, "TIME", "60", "", Cmd("Write2File", Path.Combine(NewDir("autotracked"), "x.txt"), "x", "0", "0", "1", "")) &
                            "[CONFIGURATION]" & vbCrLf & "AUTOTRACKING=True" & vbCrLf & "[DATABASES]" & vbCrLf
        Load(ini & Preset("WEB", "MYSQL", "", MySqlUser, MySqlPassword, MySqlDatabase & "; sqlservermode=true", MySqlServer))
        Engine("CheckUpdateWebDatabase")
        Load(ini & OdbcWeb(), registered:={"pluginCore"})
        Assert.True(Run("AutoTracked"))
        Assert.Equal("DONE", MySqlScalar("SELECT colStatus FROM WEB_STEPS WHERE colGroup='@System Tracking' AND colWorkflow='AutoTracked'").ToString())
    End Sub

    ''' <summary>
    ''' Logging to the LOGGING preset (MariaDB, its driver in SQL Server mode for the bracketed names): the
    ''' engine makes the log table of its instance, and its lines and a plugin's reach it. With the table
    ''' gone, the plugin's Log2Database logs its error to the system log and the workflow ends.
    ''' </summary>
    <Fact>
    Public Sub LogLinesReachTheLogTableOfTheInstance()
        Dim dir As String = NewDir("logdb")
        MySqlRun("DROP TABLE IF EXISTS Q032LOG", "DROP TABLE IF EXISTS Q032LOG1", "CREATE TABLE IF NOT EXISTS WEB_MONITOR (colID int)")
        Load(Workflow("Logged", 14, "TIME", "60", "", Cmd("Write2File", Path.Combine(dir, "x.txt"), "x", "0", "0", "1", "")) &
             "[CONFIGURATION]" & vbCrLf & "LOG2DATABASE=True" & vbCrLf & "LOGTABLE=Q032LOG" & vbCrLf & "[DATABASES]" & vbCrLf &
             Preset("LOGGING", "MYSQL", "", MySqlUser, MySqlPassword, MySqlDatabase & "; sqlservermode=true", MySqlServer),
             registered:={"pluginCore"})
        Dim ends = Function() Threading.Tasks.Task.Run(Function() Run("Logged")).Wait(60000)
        Assert.True(ends())
        Assert.Equal("Q032LOG1", gConfiguration.LogTable)
        Assert.NotEqual(0L, Convert.ToInt64(MySqlScalar("SELECT COUNT(*) FROM Q032LOG1 WHERE fldStatus = 'SYSTEM_NORMAL'")))
        Assert.NotEqual(0L, Convert.ToInt64(MySqlScalar("SELECT COUNT(*) FROM Q032LOG1 WHERE fldMessage LIKE '%Saving data to%'")))
        MySqlRun("DROP TABLE Q032LOG1")
        Assert.True(ends())
        Assert.False(CBool(gSettingsRuntime.Rows(0)("Log2Database")))
        Dim systemLog As String = Path.Combine(LogDir, "Daemon01", Now.ToString("yyyy"), Now.ToString("MM"), Now.ToString("dd"), "System.log")
        Assert.Contains("[2][SYS] >>> Log2Database is now disabled!", File.ReadAllText(systemLog, Encoding.Default))
    End Sub

    ''' <summary>A query the database refuses is an error of the workflow; the workflow goes on.</summary>
    <Fact>
    Public Sub BadQueryIsAnError()
        Dim dir As String = NewDir("badquery")
        Load(Workflow("BadQuery", 13, "TIME", "60", "",
                      Cmd("OpenDatabase", "TESTDB"),
                      Cmd("QueryDatabase", "TESTDB", "SELECT nosuchcolumn FROM q032_nosuchtable;", "0", "", "", "0", "0", "", "", "0", "0"),
                      Cmd("Write2File", Path.Combine(dir, "after.txt"), "after", "0", "0", "1", "")),
             "[DATABASES]" & vbCrLf & MariaDb("TESTDB"), registered:={"pluginCore"})
        Assert.True(Run("BadQuery"))
        Assert.True(File.Exists(Path.Combine(dir, "after.txt")))
        Assert.Contains("[2][WF013] >>> ERROR in QueryDatabase:", WorkflowLog(13, "BadQuery"))
        Assert.Equal(1, gWorkflows.Cast(Of clsWorkflow).First().ErrorCounter)
    End Sub

    ''' <summary>
    ''' A transaction begun on a handle whose connection the server has ended is an error of the workflow, not a
    ''' transaction started.
    ''' </summary>
    <Fact>
    Public Sub BeginTransactionOnALostConnectionIsAnError()
        Load(Workflow("Opens", 21, "TIME", "60", "", Cmd("OpenDatabase", "TESTDB")) &
             Workflow("Begins", 22, "TIME", "60", "", Cmd("BeginTransaction", "TESTDB"), Cmd("CloseHandle", "TESTDB")),
             "[DATABASES]" & vbCrLf & MariaDb("TESTDB"), registered:={"pluginCore"})
        Assert.True(Run("Opens"))
        MySqlRun("KILL " & gDatabase("TESTDB").dbCONmysql.Connection.ServerThread.ToString)
        Run("Begins")
        Dim log As String = WorkflowLog(22, "Begins")
        Assert.Contains(">>> ERROR in RunCommands[3]:", log)
        Assert.DoesNotContain("Transaction started on [TESTDB]", log)
    End Sub

    ''' <summary>A query line ending in a name such as cargo is not cut there as if it ended in GO.</summary>
    <Fact>
    Public Sub AQueryLineEndingInGoLettersIsNotSplit()
        MySqlRun("DROP TABLE IF EXISTS q032_cargo", "CREATE TABLE q032_cargo (id INT, name VARCHAR(40))", "INSERT INTO q032_cargo VALUES (1, 'Ann'), (2, 'Bob')")
        Dim trace As String = Path.Combine(NewDir("cargo"), "trace.txt")
        Load(Workflow("Cargo", 17, "TIME", "60", "",
                      Cmd("OpenDatabase", "TESTDB"),
                      Cmd("QueryDatabase", "TESTDB", "SELECT name FROM q032_cargo" & MASTER_SEP_8 & "WHERE id = 2;", "0", "", "", "0", "0", "", "", "0", "0"),
                      Cmd("Write2File", trace, "<RS:READ:TESTDB:name>", "0", "0", "1", "UTF8 NoBOM"),
                      Cmd("CloseHandle", "TESTDB")),
             "[DATABASES]" & vbCrLf & MariaDb("TESTDB"), registered:={"pluginCore"})
        Assert.True(Run("Cargo"))
        Assert.Equal("Bob", File.ReadAllText(trace))
    End Sub

    ''' <summary>
    ''' The Text driver writes an inserted row to its file, a write it cannot run is an error of the workflow, and a
    ''' delete of every row leaves the file empty.
    ''' </summary>
    <Fact>
    Public Sub TextDriverWritesInsertsAndDeletes()
        Dim dir As String = NewDir("textwrite")
        File.WriteAllText(Path.Combine(dir, "schema.ini"), "[orders.txt]" & vbCrLf & "Format=Delimited(,)" & vbCrLf & "Encoding=Default" & vbCrLf &
                          "Col1=id Integer Width 4" & vbCrLf & "Col2=status Char Width 20" & vbCrLf & "Col3=amount Integer Width 6" & vbCrLf & vbCrLf)
        File.WriteAllText(Path.Combine(dir, "orders.txt"), "1,closed,10" & vbCrLf)
        Dim trace As String = Path.Combine(dir, "trace.txt")
        Load(Workflow("TextWrite", 19, "TIME", "60", "",
                      Cmd("OpenDatabase", "ORDERS"),
                      Cmd("QueryDatabase", "ORDERS", "INSERT INTO orders VALUES (2, 'open', 20);", "0", "", "", "0", "0", "", "", "0", "0"),
                      Cmd("QueryDatabase", "ORDERS", "SELECT * FROM orders;", "0", "", "", "0", "0", "", "", "0", "0"),
                      Cmd("Write2File", trace, "<RS:COUNT:ORDERS>", "0", "0", "1", "UTF8 NoBOM"),
                      Cmd("QueryDatabase", "ORDERS", "UPDATE orders SET nosuchcolumn = 1;", "0", "", "", "0", "0", "", "", "0", "0"),
                      Cmd("QueryDatabase", "ORDERS", "DELETE FROM orders;", "0", "", "", "0", "0", "", "", "0", "0"),
                      Cmd("CloseHandle", "ORDERS")),
             "[DATABASES]" & vbCrLf & Preset("ORDERS", "TEXT", dir, "", "", "orders", ""), registered:={"pluginCore"})
        Assert.True(Run("TextWrite"))
        Assert.Equal("2", File.ReadAllText(trace))
        Assert.Equal("", File.ReadAllText(Path.Combine(dir, "orders.txt")))
        Dim log As String = WorkflowLog(19, "TextWrite")
        Assert.Equal(1, Regex.Matches(log, ">>> ERROR in QueryDatabase:").Count)
        Assert.True(log.IndexOf(">>> ERROR in QueryDatabase:") > log.IndexOf("UPDATE orders SET nosuchcolumn"))
    End Sub

    ''' <summary>A line comment that ends in a quote is taken out of the query, as any other comment.</summary>
    <Fact>
    Public Sub ALineCommentEndingInAQuoteIsRemoved()
        MySqlRun("DROP TABLE IF EXISTS q032_notes", "CREATE TABLE q032_notes (id INT, name VARCHAR(40))", "INSERT INTO q032_notes VALUES (1, 'Ann'), (2, 'Bob')")
        Dim trace As String = Path.Combine(NewDir("notes"), "trace.txt")
        Load(Workflow("Notes", 20, "TIME", "60", "",
                      Cmd("OpenDatabase", "TESTDB"),
                      Cmd("QueryDatabase", "TESTDB", "SELECT name FROM q032_notes -- the customers'" & MASTER_SEP_8 & "WHERE id = 2;", "0", "", "", "0", "0", "", "", "0", "0"),
                      Cmd("Write2File", trace, "<RS:READ:TESTDB:name>", "0", "0", "1", "UTF8 NoBOM"),
                      Cmd("CloseHandle", "TESTDB")),
             "[DATABASES]" & vbCrLf & MariaDb("TESTDB"), registered:={"pluginCore"})
        Assert.True(Run("Notes"))
        Assert.Equal("Bob", File.ReadAllText(trace))
    End Sub

    ''' <summary>
    ''' Mono has no OLE DB: an Excel workbook that needs converting and an Access open fail, are logged, and the
    ''' workflow goes on. The dropped connection's finalizer throws; the engine's config (its
    ''' legacyUnhandledExceptionPolicy) keeps the process alive, so the test also runs in xunit's own runner,
    ''' whose config lacks the CI runner's setting.
    ''' </summary>
    <Fact>
    Public Sub FailingOleDbOpenIsLoggedAndTheWorkflowGoesOn()
        Dim dir As String = NewDir("oledb")
        Dim access As String() = Enumerable.Repeat("", 19).ToArray()
        access(0) = "ACC" : access(2) = "30" : access(3) = "60" : access(4) = "ACCESS" : access(18) = Path.Combine(dir, "none.mdb")
        Load(Workflow("OleDb", 14, "TIME", "60", "",
                      Cmd("ExportXLS2CSV", Path.Combine(dir, "missing.xls"), Path.Combine(dir, "out.csv"), "1", "0", "", "", "", "0", "0", "0", "0", "", "0", ""),
                      Cmd("OpenDatabase", access),
                      Cmd("Write2File", Path.Combine(dir, "after.txt"), "after", "0", "0", "1", "")),
             "", registered:={"pluginCore", "pluginFile"})
        Assert.True(Run("OleDb"))
        GC.Collect() : GC.WaitForPendingFinalizers()
        Assert.True(File.Exists(Path.Combine(dir, "after.txt")))
        Assert.Contains(">>> ERROR in ConvertFile:", WorkflowLog(14, "OleDb"))
        Assert.Contains(">>> ERROR in OpenDatabase: could not open [ACC]", WorkflowLog(14, "OleDb"))
        If Environment.GetEnvironmentVariable("QUAVINOR_TESTS_CHILD") = "1" Then Return
        Dim runner As String = Path.Combine(If(Environment.GetEnvironmentVariable("NUGET_PACKAGES"), Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".nuget", "packages")), "xunit.runner.console", "2.9.3", "tools", "net48", "xunit.console.exe")
        Dim start As New ProcessStartInfo("mono", """" & runner & """ """ & GetType(DatabaseTests).Assembly.Location & """ -method " & GetType(DatabaseTests).FullName & ".FailingOleDbOpenIsLoggedAndTheWorkflowGoesOn")
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        start.EnvironmentVariables("QUAVINOR_TESTS_CHILD") = "1"
        start.EnvironmentVariables("TMPDIR") = dir
        Using child As Process = Process.Start(start)
            Dim output As String = child.StandardOutput.ReadToEnd()
            child.WaitForExit()
            Assert.True(child.ExitCode = 0, output)
        End Using
    End Sub

End Class
