Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Xunit
Imports quavinor

' The engine keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the part of Initialize (032 modCommonDaemons.vb) once the licence check has passed: instance 1
''' in a work folder, the settings tables, then Reload, LoadTriggers and LoadPlugins from the ini files a
''' test writes. What the licensed path would have set (gInfo.DBO from the database key, a plugin's or
''' trigger's own licence result) is set here, in the tests only.
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "quavinor.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "Logging")
    Private started As Boolean

    Friend Sub Start()
        If started Then Return
        started = True
        If Directory.Exists(Work) Then Directory.Delete(Work, True)
        Directory.CreateDirectory(Path.Combine(Work, "Config"))
        gInfo = New ProductInfo
        GetMachineID = "QUAVINOR-TEST"
        dInstance = "1"
        gInfo.DBO = True
        isDaemon = True
        gInfo.StartupDir = Work
        gInifile = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & dInstance & ".ini"
        dbAutoLog = True
        CommonInit()
    End Sub

    ''' <summary>Calls a routine of the engine's module by name (most are Private to it).</summary>
    Friend Function Engine(name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = GetType(modCommonDaemons).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static)
        Try
            Return m.Invoke(Nothing, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Sets a module field of a plugin or trigger assembly, e.g. its licence result gRegistered.</summary>
    Friend Sub SetPart(assemblyName As String, field As String, value As Object)
        Dim t As Type = Type.GetType(assemblyName & ".modCommon, " & assemblyName, True)
        t.GetField(field, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static).SetValue(Nothing, value)
    End Sub

    ''' <summary>
    ''' Writes Config\quavinor1.ini (";" header, CRLF lines, as the manager saves it) and the shared ini, then
    ''' reloads them as Initialize does and loads the plugins; the plugins named get their licence result.
    ''' Early binding keeps the loaded plugin instances (late binding makes one, with its licence check, per
    ''' command).
    ''' </summary>
    Friend Sub Load(privateIni As String, Optional sharedIni As String = "", Optional registered As String() = Nothing)
        Start()
        Directory.CreateDirectory(LogDir)
        Dim sharedText As String = ";shared" & vbCrLf & "[CONFIGURATION]" & vbCrLf & "LOGDIRECTORY=" & LogDir & vbCrLf & "PLUGINLATEBINDING=False" & vbCrLf & sharedIni
        File.WriteAllText(Path.Combine(Work, "Config", gInfo.SharedIni), sharedText.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf), Encoding.Default)
        Dim text As String = "; CFGV2 test" & vbCrLf & "[CONFIGURATION]" & vbCrLf & "ENABLELOGGING=True" & vbCrLf & "AUTOLOGINTERNALCOMMANDS=True" & vbCrLf & "BACKGROUNDLOGGING=False" & vbCrLf & privateIni
        File.WriteAllText(Path.Combine(Work, "Config", gInfo.ConfigIni & "1.ini"), text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf), Encoding.Default)
        Engine("Reload", False)
        If gConfiguration.BackgroundLogging Then Engine("LogThreadStart")
        Engine("LoadTriggers")
        Engine("LoadPlugins")
        ' The plugin's constructor checks its licence; the licensed result, and LoadPlugins' copy of it.
        For Each part As String In If(registered, New String() {})
            SetPart(part, "gRegistered", True)
            For Each p As clsPlugin In gPlugins
                If String.Equals(If(p.ControlName <> "", p.ControlName, p.MyKey), part, StringComparison.OrdinalIgnoreCase) Then p.Registered = True
            Next
        Next
        gRunning = True
        gAbort = False
    End Sub

    ''' <summary>A workflow section: the keys in the order the manager writes them, commands chained 1, 2, 3...</summary>
    Friend Function Workflow(name As String, id As Integer, trigger As String, interval As String, extra As String, ParamArray commands() As String) As String
        Dim s As New StringBuilder
        s.AppendLine("[" & name & "]")
        s.AppendLine("DESCRIPTION=" & name)
        s.AppendLine("ID=" & id.ToString)
        s.AppendLine("TRIGGER=" & trigger)
        s.AppendLine("INTERVAL=" & interval)
        s.AppendLine("STABLETIMER=0")
        If extra <> "" Then s.AppendLine(extra)
        Dim connections As String = ""
        For i As Integer = 0 To commands.Length - 1
            s.AppendLine("COMMAND=" & commands(i).Replace("@TAG@", (i + 1).ToString))
            connections &= i.ToString & "#" & (i + 1).ToString & ":"
        Next
        s.AppendLine("CONNECTIONS=" & connections)
        s.AppendLine("ENABLED=1")
        Return s.ToString
    End Function

    ''' <summary>One COMMAND line: name, tag, tooltip, then the setup fields (Data(1), Data(2), ...).</summary>
    Friend Function Cmd(command As String, ParamArray fields() As String) As String
        Return String.Join(MASTER_SEP_2, {command, "@TAG@", command}.Concat(fields))
    End Function

    ''' <summary>
    ''' Adds an external trigger as LoadTriggers adds one whose comClass reports itself registered (its
    ''' constructor checks the licence, so the licensed result is set on the new instance).
    ''' </summary>
    Friend Sub RegisterTrigger(source As String, control As Object)
        SetPart("trigger" & source, "gRegistered", True)
        Dim t As New clsTrigger
        t.Control = control
        t.Source = source
        t.Name = source
        gTriggers.Add(t, t.Name)
    End Sub

    Friend ReadOnly MySqlServer As String = If(Environment.GetEnvironmentVariable("MYSQL_HOST"), "127.0.0.1")
    Friend ReadOnly MySqlDatabase As String = If(Environment.GetEnvironmentVariable("MYSQL_DB"), "testdb")
    Friend ReadOnly MySqlUser As String = If(Environment.GetEnvironmentVariable("MYSQL_USER"), "test")
    Friend ReadOnly MySqlPassword As String = If(Environment.GetEnvironmentVariable("MYSQL_PASSWORD"), "test")

    ''' <summary>Runs statements on the test database (.ci/services.d/mariadb.sh).</summary>
    Friend Sub MySqlRun(ParamArray statements() As String)
        Using con As New MySql.Data.MySqlClient.MySqlConnection("Server=" & MySqlServer & ";Database=" & MySqlDatabase & ";Uid=" & MySqlUser & ";Pwd=" & MySqlPassword & ";SslMode=None")
            con.Open()
            For Each sql As String In statements
                Using cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Friend Function MySqlScalar(sql As String) As Object
        Using con As New MySql.Data.MySqlClient.MySqlConnection("Server=" & MySqlServer & ";Database=" & MySqlDatabase & ";Uid=" & MySqlUser & ";Pwd=" & MySqlPassword & ";SslMode=None")
            con.Open()
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>The setup of a command that a flow command runs as its action (DoSetVarSub).</summary>
    Friend Function Opts(ParamArray fields() As String) As String
        Return String.Join(MASTER_SEP_6, fields)
    End Function

    ''' <summary>Write2File's setup appending one line of text to a file.</summary>
    Friend Function AppendLine(target As String, text As String) As String
        Return Opts(target, text & "}={", "1", "0", "1", "UTF8 NoBOM")
    End Function

    ''' <summary>Runs a loaded workflow's commands as the main loop does once its trigger fired.</summary>
    Friend Function Run(name As String) As Boolean
        gActiveWorkflow = gWorkflows.Cast(Of clsWorkflow).First(Function(w) w.Name = name)
        gActiveWorkflow.CommandIndex = 0
        gActiveWorkflow.AbortCommands = False
        gAutoLog = True
        Return CBool(Engine("RunCommands"))
    End Function

    ''' <summary>The workflow log of today, as LogMessageQueue writes it.</summary>
    Friend Function WorkflowLog(id As Integer, name As String) As String
        Dim f As String = Path.Combine(LogDir, "Daemon01", Now.ToString("yyyy"), Now.ToString("MM"), Now.ToString("dd"), "WF" & id.ToString("000") & "_" & name & ".log")
        Return If(File.Exists(f), File.ReadAllText(f, Encoding.Default), "")
    End Function

    Friend Function NewDir(name As String) As String
        Start()
        Dim dir As String = Path.Combine(Work, name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

End Module
