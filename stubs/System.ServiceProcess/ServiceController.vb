' Stand-in for the Windows service control manager as System.ServiceProcess.ServiceController reaches it (Mono leaves that class unimplemented). Linked as source into the parts that control services, where it takes the framework class's place (ServiceBase stays the framework's); a service here is a mono-service process, found and stopped through the WMI stand-in.
Imports System.Management
Imports System.Text.RegularExpressions

Namespace Global.System.ServiceProcess

    Friend Class ServiceController
        Implements IDisposable

        Public Property ServiceName As String = ""
        Public Property MachineName As String = "."

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            ServiceName = name
        End Sub

        Public Sub New(name As String, machineName As String)
            ServiceName = name
            Me.MachineName = machineName
        End Sub

        ''' <summary>Only this machine has services to reach.</summary>
        Private Shared Sub CheckMachine(machineName As String)
            Try
                Dim scope As New ManagementScope("\\" & machineName & "\root\cimv2")
                scope.Connect()
            Catch ex As ManagementException
                Throw New InvalidOperationException("Cannot open Service Control Manager on computer '" & machineName & "'.", ex)
            End Try
        End Sub

        Private Shared Function Services(where As String) As ManagementObjectCollection
            Return New ManagementObjectSearcher("SELECT * FROM Win32_Service" & where).Get()
        End Function

        Private Function Find() As ManagementObject
            CheckMachine(MachineName)
            Return Services(" WHERE Name='" & ServiceName & "'").FirstOrDefault()
        End Function

        ''' <summary>Running while a mono-service process of that name runs, else Stopped.</summary>
        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Return If(Find() Is Nothing, ServiceControllerStatus.Stopped, ServiceControllerStatus.Running)
            End Get
        End Property

        ''' <summary>Status is read anew each time, so there is no cached state to discard.</summary>
        Public Sub Refresh()
        End Sub

        ''' <summary>The start mode where Windows keeps it (here Mono's registry): the value Start under the service's key; Manual, ServiceInstaller's default, where none is kept.</summary>
        Public ReadOnly Property StartType As ServiceStartMode
            Get
                Return CInt(If(Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\" & ServiceName, "Start", Nothing), ServiceStartMode.Manual))
            End Get
        End Property

        ''' <summary>No other name than the service's is kept here.</summary>
        Public ReadOnly Property DisplayName As String
            Get
                Return ServiceName
            End Get
        End Property

        ''' <summary>
        ''' Runs the service's program under mono-service, named for the service: the program lies in the
        ''' folder of the calling one (as an installation keeps them), named as the service or, for a numbered
        ''' instance such as "name3", as the service without its number.
        ''' </summary>
        Public Sub Start()
            If Find() IsNot Nothing Then Throw New InvalidOperationException("An instance of the service " & ServiceName & " is already running.")
            Dim folder As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location)
            Dim program As String = {ServiceName, Regex.Replace(ServiceName, "\d+$", "")}.Select(Function(n) IO.Path.Combine(folder, n & ".exe")).FirstOrDefault(Function(f) IO.File.Exists(f))
            If program Is Nothing Then Throw New InvalidOperationException("Cannot start service " & ServiceName & " on computer '" & MachineName & "': no program for it in " & folder & ".")
            Dim start As New Diagnostics.ProcessStartInfo("mono-service", "-m:" & ServiceName & " -l:" & IO.Path.Combine(IO.Path.GetTempPath(), ServiceName & ".lock") & " -d:" & folder & " """ & program & """")
            ' Through a mono-service.exe linked into the folder, the program's Application.StartupPath is that folder; run directly, it stays in the foreground.
            Dim linked As String = IO.Path.Combine(folder, "mono-service.exe")
            If IO.File.Exists(linked) Then start = New Diagnostics.ProcessStartInfo("mono", """" & linked & """ " & start.Arguments)
            start.UseShellExecute = False
            Using p As Diagnostics.Process = Diagnostics.Process.Start(start)
                If start.FileName = "mono-service" Then p.WaitForExit()
            End Using
        End Sub

        Public Sub [Stop]()
            Dim service As ManagementObject = Find()
            If service Is Nothing Then Throw New InvalidOperationException("Cannot stop " & ServiceName & " service on computer '" & MachineName & "'.")
            service.InvokeMethod("StopService", Nothing)
        End Sub

        ''' <summary>A mono-service process depends on no other service; a service that does not run is not found.</summary>
        Public ReadOnly Property ServicesDependedOn As ServiceController()
            Get
                If Find() Is Nothing Then Throw New InvalidOperationException("Service " & ServiceName & " was not found on computer '" & MachineName & "'.")
                Return {}
            End Get
        End Property

        Public Shared Function GetServices(machineName As String) As ServiceController()
            CheckMachine(machineName)
            Return Services("").Select(Function(s) New ServiceController(s("Name").ToString(), machineName)).ToArray()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
