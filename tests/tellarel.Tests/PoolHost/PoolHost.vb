' The supervisor service as the tests run it, under mono-service as "quavinorsv" (its own entry point), with a
' pool daemon's side beside it in the same process: Mono keeps the registry per process, so the two share the
' registry values through which they signal only when they share a process. The daemon side is the engine's
' own pooling code (032), driven by one command a line on standard input, one "> " reply a line on output.
Imports System.Reflection
Imports quavinor

Module PoolHost

    Private ReadOnly Workflows As New Dictionary(Of String, clsWorkflow)

    Sub Main()
        Dim daemon As New Threading.Thread(AddressOf Commands)
        daemon.IsBackground = True
        daemon.Start()
        tellarel.Supervisor.Main()
    End Sub

    Private Sub Commands()
        quavinor.SET_MASTER_SEPARATORS()
        modCommonAll.gInfo = New quavinor.ProductInfo
        modCommonDaemons.gRunning = True
        Dim line As String = Console.ReadLine()
        Do Until line Is Nothing
            Dim reply As String
            Try
                reply = Execute(line.Split(" "c))
            Catch ex As Exception
                reply = "ERROR " & ex.GetBaseException().Message
            End Try
            Console.WriteLine("> " & reply)
            Console.Out.Flush()
            line = Console.ReadLine()
        Loop
    End Sub

    Private Function Engine(name As String, ParamArray args() As Object) As Object
        Return GetType(modCommonDaemons).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    ''' <summary>
    ''' The instance as Initialize makes it a pool member: the pools loaded from the shared configuration
    ''' (Reload), the pool that lists the instance taken as its pool.
    ''' </summary>
    Private Sub Daemon(instance As String)
        modCommonAll.dInstance = instance
        modCommonAll.LoadPooling(modCommonAll.gInfo.StartupDir & "\Config\" & modCommonAll.gInfo.SharedIni)
        GetType(modCommonDaemons).GetField("gPool", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, modCommonAll.gActivePool)
    End Sub

    ''' <summary>The instance's copy of a workflow, due now unless minutes says otherwise, as the active one.</summary>
    Private Function Workflow(instance As String, name As String, minutes As String) As clsWorkflow
        Daemon(instance)
        Dim wf As clsWorkflow = Nothing
        If Not Workflows.TryGetValue(instance & "/" & name, wf) Then
            wf = New clsWorkflow With {.Name = name, .Enabled = enumEnabled.eEnabled}
            Workflows.Add(instance & "/" & name, wf)
        End If
        If minutes <> "" Then wf.EventTimer = Now.AddMinutes(CDbl(minutes))
        modCommonDaemons.gActiveWorkflow = wf
        Return wf
    End Function

    Private Function State(status As Object, wf As clsWorkflow) As String
        Return status.ToString() & " " & wf.Enabled.ToString() & " " & wf.EventTimer.ToString("dd-MM-yyyy HH:mm:ss")
    End Function

    Private Function Execute(a() As String) As String
        Dim pool As String = "HKEY_LOCAL_MACHINE\Software\" & modCommonAll.gInfo.Company & "\" & modCommonAll.gInfo.ProductNameShort & "\Pools\"
        Select Case a(0)
            Case "join"         ' join <instance>: the daemon announces itself and waits for the supervisor
                Daemon(a(1))
                Return Engine("WaitForSupervisor").ToString()
            Case "try"          ' try <instance> <workflow> [<minutes>]: asks to start a due workflow
                Dim wf As clsWorkflow = Workflow(a(1), a(2), If(a.Length > 3, a(3), "0"))
                Return State(Engine("CheckSupervisorStart"), wf)
            Case "run"          ' run <instance> <workflow>: starts it once the trigger holds
                Dim wf As clsWorkflow = Workflow(a(1), a(2), "")
                Return State(Engine("SupervisorRun"), wf)
            Case "end"          ' end <instance> <workflow> <commands run 0|1> [<minutes to its next run>]
                Dim wf As clsWorkflow = Workflow(a(1), a(2), If(a.Length > 4, a(4), ""))
                Engine("CheckSupervisorEnd", a(3) = "1")
                Return State("Ended", wf)
            Case "set"          ' set <pool> <name> <value>: as the manager or remote control writes a task
                Microsoft.Win32.Registry.SetValue(pool & a(1), a(2), a(3))
                Return "ok"
            Case "get"          ' get <pool> <name>
                Return "" & Microsoft.Win32.Registry.GetValue(pool & a(1), a(2), "")
        End Select
        Return "ERROR unknown command " & a(0)
    End Function

End Module
