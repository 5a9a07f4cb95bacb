Imports System.IO
Imports System.Text
Imports Xunit
Imports quavinor

''' <summary>
''' Workflows loaded from the ini files a test writes and run by the engine's own command runner, with the
''' plugins loaded as LoadPlugins loads them.
''' </summary>
Public Class WorkflowTests

    Private Shared Function Variable(name As String, value As String) As String
        Return "USERDEFINEDVARIABLE=" & String.Join(MASTER_SEP_2, name, value, "", "False", "") & vbCrLf
    End Function

    ''' <summary>Runs the engine's main loop on its own thread until done holds (30 s at most), then stops it; returns that thread.</summary>
    Private Shared Function RunMainLoopUntil(done As Func(Of Boolean)) As Threading.Thread
        Dim mainLoop As New Threading.Thread(Sub() RunMainEventLoop(True))
        mainLoop.SetApartmentState(Threading.ApartmentState.STA)
        mainLoop.Start()
        Try
            Dim until As Date = Now.AddSeconds(30)
            Do Until done() OrElse Now > until
                Threading.Thread.Sleep(200)
            Loop
        Finally
            gRunning = False
            mainLoop.Join(30000)
            TaskCheckTimer.Stop()
        End Try
        Return mainLoop
    End Function

    <Fact>
    Public Sub ConfigWithTwoWorkflowsLoadsAndAPluginCommandRuns()
        Dim dir As String = NewDir("write")
        Dim target As String = Path.Combine(dir, "out.txt")
        Load(Workflow("First", 1, "TIME", "60", "", Cmd("Write2File", target, "<WORKFLOWNAME> <SF_UPPERCASE¦<greeting>>", "0", "0", "1", "UTF8 NoBOM")) &
             Workflow("Second", 2, "FILE", "30", "SCANDIRECTORY=" & dir, Cmd("Write2File", target, "x", "1", "0", "1", "")) &
             "[CONFIGURATION]" & vbCrLf & Variable("greeting", "hello"), registered:={"pluginCore"})
        Assert.Equal({"First", "Second"}, gWorkflows.Cast(Of clsWorkflow).Select(Function(w) w.Name).ToArray())
        Assert.Equal(enumTrigger.eHotfolder, gWorkflows.Cast(Of clsWorkflow)().Last().Trigger)
        Assert.True(Run("First"))
        Assert.Equal("First HELLO", File.ReadAllText(target))
        Assert.Contains("Saving data to [" & target & "]", WorkflowLog(1, "First"))
    End Sub

    ''' <summary>While another handle holds the workflow's log exclusively, a step the engine logs still ends.</summary>
    <Fact>
    Public Sub AWorkflowEndsWhileItsLogIsLocked()
        Load(Workflow("Locked", 21, "TIME", "60", "", Cmd("NoSuchCommand", "x")))
        Dim log As String = Path.Combine(LogDir, "Daemon01", Now.ToString("yyyy"), Now.ToString("MM"), Now.ToString("dd"), "WF021_Locked.log")
        Directory.CreateDirectory(Path.GetDirectoryName(log))
        Using File.Open(log, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
            Dim runner As New Threading.Thread(Sub() Run("Locked")) With {.IsBackground = True}
            runner.Start()
            Assert.True(runner.Join(30000))
        End Using
    End Sub

    ''' <summary>
    ''' A credential in the shared configuration without its optional last fields (daemons, remote control,
    ''' enabled) is loaded, and so is what follows it.
    ''' </summary>
    <Fact>
    Public Sub ASharedCredentialWithoutItsOptionalFieldsIsLoaded()
        Load(Workflow("First", 1, "TIME", "60", "", Cmd("Write2File", Path.Combine(NewDir("credential"), "out.txt"), "x", "0", "0", "1", "")),
             "CREDENTIAL=" & String.Join(MASTER_SEP_2, "\\files\scans", "S:", "scanner", "secret", "Scan share") & vbCrLf & "SYSLOGDAEMONPORT=5514" & vbCrLf)
        Assert.Equal("Scan share", gCredentials.Cast(Of clsCredential).Single().colDescription)
        Assert.Equal("5514", gConfiguration.SyslogDaemonPort)
    End Sub

    ''' <summary>
    ''' The main loop (as after a restart: the licence checks of a first start are behind us) fires a workflow
    ''' scheduled every second and a hot folder workflow for the file that lies in its folder.
    ''' </summary>
    <Fact>
    Public Sub ScheduledAndHotFolderTriggersFire()
        Dim dir As String = NewDir("triggers")
        Dim hot As String = Path.Combine(dir, "hot")
        Directory.CreateDirectory(hot)
        File.WriteAllText(Path.Combine(hot, "job1.txt"), "1")
        Dim ticks As String = Path.Combine(dir, "ticks.txt"), seen As String = Path.Combine(dir, "seen.txt")
        Load(Workflow("Tick", 5, "TIME", "1", "", Cmd("Write2File", ticks, "tick}={", "1", "0", "1", "UTF8 NoBOM")) &
             Workflow("Hot", 6, "FILE", "1", "SCANDIRECTORY=" & hot,
                      Cmd("Write2File", seen, "<FILENAME> <FILESIZE>}={", "1", "0", "1", "UTF8 NoBOM"),
                      Cmd("DeleteFile", "<SCANPATHFILENAME>", "0", "0")),
             registered:={"pluginCore"})
        Dim mainLoop As Threading.Thread = RunMainLoopUntil(Function() File.Exists(seen) AndAlso File.Exists(ticks) AndAlso File.ReadAllLines(ticks).Length >= 2)
        Assert.Equal({"job1.txt 1"}, File.ReadAllLines(seen))
        Assert.Empty(Directory.GetFiles(hot))
        Assert.True(File.ReadAllLines(ticks).Length >= 2)
        Assert.False(mainLoop.IsAlive)
    End Sub

    ''' <summary>
    ''' A Syslog-triggered workflow in the main loop: the entry the syslog receiver (017) puts on its queue
    ''' fires it once per entry, and each run sees its entry's source, host and message.
    ''' </summary>
    <Fact>
    Public Sub SyslogTriggerFiresOnAQueuedEntry()
        Dim dir As String = NewDir("syslog")
        Dim seen As String = Path.Combine(dir, "seen.txt"), text As String = "disk full " & Guid.NewGuid().ToString("N")
        ' the receiver's queue (017 OpenMessageQueue), of the MessageQueue type the engine reads
        Dim queueType As Type = GetType(modCommonDaemons).GetField("syslogQueue", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).FieldType
        Dim queuePath As String = ".\Private$\" & gInfo.ProductNameShort & ".syslog"
        Dim queue As Object = If(CBool(queueType.GetMethod("Exists").Invoke(Nothing, {queuePath})), Activator.CreateInstance(queueType, queuePath), queueType.GetMethod("Create", {GetType(String)}).Invoke(Nothing, {queuePath}))
        Dim data As String = String.Join(MASTER_SEP_5, {"1", "", "", "", text, "<SYSLOGSOURCE>", "<SYSLOGHOST>", "<SYSLOGMESSAGE>", "", "", "", "", "", "", "", ""})
        Load(Workflow("OnSyslog", 9, "EXTERNAL", "1", "EXTRATRIGGER=" & String.Join(MASTER_SEP_2, "Syslog" & MASTER_SEP_1 & "Syslog", "1", "0", "0", data),
                      Cmd("Write2File", seen, "<SYSLOGSOURCE> <SYSLOGHOST> <SYSLOGMESSAGE>}={", "1", "0", "1", "UTF8 NoBOM")) &
             "[CONFIGURATION]" & vbCrLf & Variable("SYSLOGSOURCE", "") & Variable("SYSLOGHOST", "") & Variable("SYSLOGMESSAGE", ""),
             registered:={"pluginCore"})
        For Each host As String In {"web01", "web02"}
            queue.Send(New SyslogEntry With {.source = "127.0.0.1", .hostname = host, .message = text, .facility = "local0", .facilitycode = "16",
                                             .severity = "info", .severitycode = "6", .timestamp = "Dec 14 10:00:00"}, host)
        Next
        RunMainLoopUntil(Function() File.Exists(seen) AndAlso File.ReadAllLines(seen).Length >= 2)
        Assert.Equal({"127.0.0.1 web01 " & text, "127.0.0.1 web02 " & text}, File.ReadAllLines(seen))
    End Sub

    ''' <summary>
    ''' SetVariable, IfThenElse, SelectCase, ForNext, ForEach over files, DoWhile and an ErrorAction, each
    ''' running Write2File (or SetVariable) as its action; the trace file shows what ran, in order.
    ''' </summary>
    <Fact>
    Public Sub FlowCommandsRunTheirActions()
        Dim dir As String = NewDir("flow")
        Dim trace As String = Path.Combine(dir, "trace.txt")
        Dim files As String = Path.Combine(dir, "in")
        Directory.CreateDirectory(files)
        File.WriteAllText(Path.Combine(files, "a.txt"), "a")
        File.WriteAllText(Path.Combine(files, "b.txt"), "b")
        File.WriteAllText(Path.Combine(files, "c.csv"), "c")
        Dim none As String() = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
        Load(Workflow("Flow", 3, "TIME", "60", "",
                      Cmd("SetVariable", "0", "<n>", "InitVariable", "2", "", "", "", "<word>", "UpperCase", "abc", "", "", "", "<sum>", "Add", "<n>", "40", "", ""),
                      Cmd("IfThenElse", "<n>", "Equals", "2", "PLUGIN", "", "", "Write2File", AppendLine(trace, "if <word>"), "0",
                          "PLUGIN", "", "", "Write2File", AppendLine(trace, "else"), "0", "1"),
                      Cmd("SelectCase", {"<word>", "XYZ", "PLUGIN", AppendLine(trace, "case XYZ"), "Write2File", "ABC", "PLUGIN", AppendLine(trace, "case ABC"), "Write2File"}.Concat(none.Take(20)).Concat({"1", "DISABLED"}).ToArray()),
                      Cmd("ForNext", "1", "3", "", "PLUGIN", "", "", "Write2File", AppendLine(trace, "for <ForNextValue>"), "<ForNextValue>"),
                      Cmd("ForEach", "PLUGIN", "", "", "Write2File", AppendLine(trace, "each <ForEachValue>"), "fileindir", "", "", "", "", "", "", "<ForEachValue>", "", "", files, "False", "*.txt"),
                      Cmd("DoWhile", "<n>", "LessThen", "", "5", "", "1", "0", "PLUGIN", Opts("0", "<n>", "Add", "<n>", "1", "", ""), "", "SetVariable"),
                      Cmd("ErrorAction", "PLUGIN", "", "", "Write2File", AppendLine(trace, "error handled"), "RESUME"),
                      Cmd("Write2File", Path.Combine(dir, "missing", "x.txt"), "x", "1", "0", "0", ""),
                      Cmd("Write2File", trace, "n=<n> sum=<sum>", "1", "0", "1", "UTF8 NoBOM")) &
             "[CONFIGURATION]" & vbCrLf & Variable("n", "") & Variable("word", "") & Variable("sum", ""),
             registered:={"pluginCore", "pluginTools"})
        Assert.True(Run("Flow"))
        Dim lines As String() = File.ReadAllLines(trace)
        Assert.Equal({"if ABC", "case ABC", "for 1", "for 2", "for 3"}, lines.Take(5).ToArray())
        Assert.Equal({"each a.txt", "each b.txt"}, lines.Skip(5).Take(2).OrderBy(Function(l) l).ToArray())
        Assert.Equal({"error handled", "n=5 sum=42"}, lines.Skip(7).ToArray())
    End Sub

    ''' <summary>
    ''' SendMail takes the mail server of the shared configuration and goes to the SMTP sink (.ci/services.d/pluginMail.sh),
    ''' logged on with the account the manager saved there (its password encrypted as the manager writes it).
    ''' </summary>
    <Fact>
    Public Sub SendMailGoesThroughTheConfiguredServer()
        Dim box As String = If(Environment.GetEnvironmentVariable("PLUGINMAIL_SMTPBOX"), "/tmp/pluginMail/smtp")
        Dim subject As String = "quavinor " & Guid.NewGuid().ToString("N")
        Load(Workflow("Mailer", 7, "TIME", "60", "",
                      Cmd("SendMail", "ignored", "Daemon", "daemon@example.test", "Ops", "ops@example.test", "", "", "", subject & " <WORKFLOWNAME>",
                          "line one}:{line two", "", "1", "", "", "", "", "0", "Normal", "", "0")),
             "MAILSERVER1NAME=" & If(Environment.GetEnvironmentVariable("PLUGINMAIL_SMTP"), "127.0.0.1") & vbCrLf &
             "MAILSERVER1PORT=" & If(Environment.GetEnvironmentVariable("PLUGINMAIL_SMTPPORT"), "18025") & vbCrLf & "MAILSERVER1TIMEOUT=10" & vbCrLf &
             "MAILSERVER1USERNAME=mail054" & vbCrLf & "MAILSERVER1PASSWORD=" & psEncrypt("smtp054pw", "CONFIG_KEY_PLACEHOLDER") & vbCrLf,
             registered:={"pluginMail"})
        Assert.True(Run("Mailer"))
        Dim message As String = Directory.GetFiles(box).Select(Function(f) File.ReadAllText(f)).FirstOrDefault(Function(m) m.Contains("Subject: " & subject & " Mailer" & vbCrLf))
        Assert.NotNull(message)
        Assert.Contains("ops@example.test", message)
        Assert.Contains("line one" & vbCrLf & "line two", message)
    End Sub

    ''' <summary>
    ''' A scheduled workflow with an extra Query trigger (triggerQuery's comClass, on MariaDB) runs only once
    ''' the trigger's query finds the row it waits for.
    ''' </summary>
    <Fact>
    Public Sub ExternalTriggerFiresThroughItsComClass()
        MySqlRun("DROP TABLE IF EXISTS q032_jobs", "CREATE TABLE q032_jobs (id INT PRIMARY KEY, status VARCHAR(20))")
        Load(Workflow("Waiting", 8, "TIME", "60", QueryTrigger(), Cmd("Write2File", Path.Combine(NewDir("external"), "x.txt"), "x", "0", "0", "1", "")))
        RegisterTrigger("Query", New triggerQuery.comClass)
        gActiveWorkflow = gWorkflows.Cast(Of clsWorkflow).First()
        Assert.True(CBool(Engine("HasExtraTriggers")))
        Assert.False(CBool(Engine("CheckExtraTriggers", False)))
        MySqlRun("INSERT INTO q032_jobs VALUES (1, 'ready')")
        Assert.True(CBool(Engine("CheckExtraTriggers", False)))
    End Sub

    ''' <summary>The EXTRATRIGGER line of a Query trigger (triggerQuery's comClass, on MariaDB) waiting for a ready row of q032_jobs.</summary>
    Private Shared Function QueryTrigger() As String
        Dim d As String() = Enumerable.Repeat("", 41).ToArray()
        d(0) = "Query" : d(1) = "MySQL" : d(17) = "SELECT id FROM q032_jobs WHERE status = 'ready';" : d(18) = "NUMREC" : d(19) = "GE" : d(20) = "1"
        d(24) = "30" : d(25) = "60" : d(31) = MySqlServer : d(32) = MySqlDatabase : d(33) = MySqlUser : d(34) = MySqlPassword
        Return "EXTRATRIGGER=" & String.Join(MASTER_SEP_2, "Query" & MASTER_SEP_1 & "Query", "1", "0", "0", String.Join(MASTER_SEP_5, d))
    End Function

    ''' <summary>
    ''' A paired workflow whose Query trigger fires keeps the claim its trigger took in the hashing table (pairing
    ''' on MariaDB, its driver in SQL Server mode for the bracketed names) for the run that follows.
    ''' </summary>
    <Fact>
    Public Sub PairedWorkflowKeepsItsClaimWhenItsExternalTriggerFires()
        MySqlRun("DROP TABLE IF EXISTS q032_jobs", "CREATE TABLE q032_jobs (id INT PRIMARY KEY, status VARCHAR(20))", "INSERT INTO q032_jobs VALUES (1, 'ready')", "DROP TABLE IF EXISTS q032_hash",
                 "CREATE TABLE q032_hash (strHash varchar(50) PRIMARY KEY, strServer varchar(50), strInstance varchar(50), strWorkflowInfo varchar(1024), strStage int, strTimestamp datetime)")
        Load(Workflow("Paired", 19, "TIME", "60", QueryTrigger(), Cmd("Write2File", Path.Combine(NewDir("paired"), "x.txt"), "x", "0", "0", "1", "")),
             "[DATABASES]" & vbCrLf & "DATABASE=" & String.Join(MASTER_SEP_6, "PAIRING", "MYSQL", "", "", MySqlUser, MySqlPassword, MySqlDatabase & "; sqlservermode=true", "30", "60", "PAIRING", MySqlServer, "False", "False", "False"))
        RegisterTrigger("Query", New triggerQuery.comClass)
        gConfiguration.Pairing = True : gConfiguration.PairedHashingTable = "q032_hash"
        Try
            Assert.True(P_OpenDatabase(True))
            gActiveWorkflow = gWorkflows.Cast(Of clsWorkflow).First()
            gActiveWorkflow.isPaired = True : gActiveWorkflow.PairingHash = "q032"
            Assert.True(CBool(Engine("CheckExtraTriggers", False)))
            Assert.Equal(1L, Convert.ToInt64(MySqlScalar("SELECT COUNT(*) FROM q032_hash WHERE strHash = 'q032' AND strStage = 5")))
        Finally
            P_CloseAll() : gConfiguration.Pairing = False
        End Try
    End Sub

    ''' <summary>With late binding, an extra trigger that is not registered is logged and does not fire; the next trigger is still checked.</summary>
    <Fact>
    Public Sub UnregisteredExtraTriggerWithLateBindingLeavesTheNextTriggerChecked()
        Dim ticket As String = Path.Combine(NewDir("latebinding"), "go.ticket")
        File.WriteAllText(ticket, "")
        Load(Workflow("Late", 20, "TIME", "60", "EXTRATRIGGER=" & String.Join(MASTER_SEP_2, "NoSuch" & MASTER_SEP_1 & "NoSuch", "1", "0", "0", "NoSuch") & vbCrLf &
                      "EXTRATRIGGER=" & String.Join(MASTER_SEP_2, "JobTicket" & MASTER_SEP_1 & "JobTicket", "1", "0", "0", String.Join(MASTER_SEP_5, {ticket, "", "", "", "", "TICKET"})),
                      Cmd("Write2File", ticket & ".txt", "x", "0", "0", "1", "")))
        gConfiguration.PluginLateBinding = True
        gActiveWorkflow = gWorkflows.Cast(Of clsWorkflow).First()
        Assert.True(CBool(Engine("CheckExtraTriggers", False)))
        Assert.Contains("Unknown or unregistered trigger: [Trigger.External.NoSuch]", WorkflowLog(20, "Late"))
    End Sub

    ''' <summary>An unknown command and a condition that cannot be evaluated are logged as errors; the workflow goes on.</summary>
    <Fact>
    Public Sub UnknownCommandAndBadConditionAreLoggedAndTheWorkflowGoesOn()
        Dim dir As String = NewDir("errors")
        Dim trace As String = Path.Combine(dir, "trace.txt")
        Load(Workflow("Faulty", 4, "TIME", "60", "",
                      Cmd("NoSuchCommand", "x"),
                      Cmd("IfThenElse", "abc", "Equals", "1", "PLUGIN", "", "", "Write2File", AppendLine(trace, "then"), "0",
                          "PLUGIN", "", "", "Write2File", AppendLine(trace, "else"), "0", "1"),
                      Cmd("Write2File", trace, "after", "1", "0", "1", "UTF8 NoBOM")),
             registered:={"pluginCore"})
        Assert.True(Run("Faulty"))
        Assert.Equal({"else", "after"}, File.ReadAllLines(trace))
        Dim log As String = WorkflowLog(4, "Faulty")
        Assert.Contains("[2][WF004] >>> ERROR: Command [NoSuchCommand] is unknown!", log)
        Assert.Contains("[2][WF004] >>> ERROR in ExecuteOperator:", log)
    End Sub

    ''' <summary>SetWorkflow naming a workflow that does not exist changes no other workflow and is logged as an error.</summary>
    <Fact>
    Public Sub SetWorkflowOnAnUnknownNameLeavesTheOtherWorkflowsAlone()
        Load(Workflow("Setter", 10, "TIME", "60", "", Cmd("SetWorkflow", "OTHER", "Nightly", "1", "0")) &
             Workflow("Hourly", 11, "TIME", "60", "", Cmd("Write2File", Path.Combine(NewDir("setworkflow"), "x.txt"), "x", "0", "0", "1", "")))
        Assert.True(Run("Setter"))
        Assert.Equal(enumEnabled.eEnabled, gWorkflows.Cast(Of clsWorkflow).Last().Enabled)
        Assert.Contains("[2][WF010] >>> ERROR in SetWorkflow: Workflow [Nightly] not found", WorkflowLog(10, "Setter"))
    End Sub

    ''' <summary>
    ''' A hot folder with single file handling: the first file in name order was written just now and is not
    ''' yet stable, the second is old; the old one is processed.
    ''' </summary>
    <Fact>
    Public Sub SingleFileHandlingProcessesTheStableFile()
        Dim dir As String = NewDir("single")
        Dim hot As String = Path.Combine(dir, "hot")
        Directory.CreateDirectory(hot)
        File.WriteAllText(Path.Combine(hot, "a.txt"), "new")
        File.WriteAllText(Path.Combine(hot, "b.txt"), "old")
        File.SetLastWriteTime(Path.Combine(hot, "b.txt"), Now.AddHours(-1))
        Dim seen As String = Path.Combine(dir, "seen.txt")
        Load(Workflow("Single", 12, "FILE", "1", "SCANDIRECTORY=" & hot & vbCrLf & "STABLETIMER=600" & vbCrLf & "SINGLEFILEHANDLING=True" & vbCrLf & "FILEORDER=NAMEA",
                      Cmd("Write2File", seen, "<FILENAME>}={", "1", "0", "1", "UTF8 NoBOM")),
             registered:={"pluginCore"})
        RunMainLoopUntil(Function() File.Exists(seen))
        Assert.Equal({"b.txt"}, File.ReadAllLines(seen))
    End Sub

    ''' <summary>A disabled JobTicket trigger whose ticket is there does not fire the workflow; its enabled one waits for its ticket.</summary>
    <Fact>
    Public Sub DisabledExtraTriggerDoesNotFire()
        Dim dir As String = NewDir("disabledtrigger")
        File.WriteAllText(Path.Combine(dir, "old.ticket"), "")
        Dim ticket As Func(Of String, String, String) = Function(file, enabled) "EXTRATRIGGER=" & String.Join(MASTER_SEP_2, "JobTicket" & MASTER_SEP_1 & "JobTicket", enabled, "0", "0", String.Join(MASTER_SEP_5, {Path.Combine(dir, file), "", "", "", "", "TICKET"}))
        Load(Workflow("Tickets", 13, "TIME", "60", ticket("old.ticket", "0") & vbCrLf & ticket("new.ticket", "1"),
                      Cmd("Write2File", Path.Combine(dir, "x.txt"), "x", "0", "0", "1", "")))
        gActiveWorkflow = gWorkflows.Cast(Of clsWorkflow).First()
        Assert.True(CBool(Engine("HasExtraTriggers")))
        Assert.False(CBool(Engine("CheckExtraTriggers", False)))
    End Sub

    ''' <summary>A workflow whose date interval is no date does not keep the workflows after it from their schedule.</summary>
    <Fact>
    Public Sub BadIntervalLeavesTheLaterWorkflowsScheduled()
        Dim ticks As String = Path.Combine(NewDir("badinterval"), "ticks.txt")
        Load(Workflow("Broken", 14, "TIME", "31-02-2021", "", Cmd("Write2File", Path.Combine(Work, "badinterval", "x.txt"), "x", "0", "0", "1", "")) &
             Workflow("Ticker", 15, "TIME", "1", "", Cmd("Write2File", ticks, "tick}={", "1", "0", "1", "UTF8 NoBOM")),
             registered:={"pluginCore"})
        RunMainLoopUntil(Function() File.Exists(ticks))
        Assert.True(File.Exists(ticks))
    End Sub

    ''' <summary>A Process trigger on a process id that is not running, set to fire when it is not running, fires.</summary>
    <Fact>
    Public Sub NotRunningTriggerFiresForAnIdThatIsNotRunning()
        Dim data As String = String.Join(MASTER_SEP_5, {"99999999", "NOTRUNNING", "1", "0", "0", "0", "0", "", "", "", "", "", "", "", ""})
        Load(Workflow("Watch", 16, "TIME", "60", "EXTRATRIGGER=" & String.Join(MASTER_SEP_2, "Process" & MASTER_SEP_1 & "Process", "1", "0", "0", data),
                      Cmd("Write2File", Path.Combine(NewDir("process"), "x.txt"), "x", "0", "0", "1", "")))
        gActiveWorkflow = gWorkflows.Cast(Of clsWorkflow).First()
        Assert.True(CBool(Engine("Trigger_PROCESS")))
    End Sub

    ''' <summary>Character-code tokens on two lines, one of them a dollar sign, each become their own character.</summary>
    <Fact>
    Public Sub CharacterCodesOnSeveralLinesAreEachTheirOwn()
        Dim target As String = Path.Combine(NewDir("chr"), "out.txt")
        Load(Workflow("Codes", 17, "TIME", "60", "", Cmd("Write2File", target, "Price [Chr(36)]12<CRLF>Code [Chr(66)]7", "0", "0", "1", "UTF8 NoBOM")),
             registered:={"pluginCore"})
        Assert.True(Run("Codes"))
        Assert.Equal("Price $12" & vbCrLf & "Code B7", File.ReadAllText(target))
    End Sub

    ''' <summary>MF_Calculate goes on from an intermediate zero, and a plain number is that number.</summary>
    <Fact>
    Public Sub CalculateGoesOnFromZeroAndKeepsAPlainNumber()
        Dim target As String = Path.Combine(NewDir("calc"), "out.txt")
        Load(Workflow("Calc", 18, "TIME", "60", "", Cmd("Write2File", target, "<MF_CALCULATE¦2-2*5+1> <MF_CALCULATE¦7>", "0", "0", "1", "UTF8 NoBOM")),
             registered:={"pluginCore"})
        Assert.True(Run("Calc"))
        Assert.Equal("1 7", File.ReadAllText(target))
    End Sub

End Class
