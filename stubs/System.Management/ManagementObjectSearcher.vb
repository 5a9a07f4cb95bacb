' Stand-in for WMI (System.Management), which Mono does not implement: answers WQL queries on the local machine for Win32_Service (mono-service processes), Win32_BaseBoard, Win32_OperatingSystem, Win32_ComputerSystem and Win32_LogicalDisk from /proc, /sys and DriveInfo.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ConnectionOptions
        Public Property Username As String
        Public Property Password As String
    End Class

    Public Class ManagementScope
        Private ReadOnly _path As String

        Public Sub New(path As String)
            _path = path
        End Sub
        Public Sub New(path As String, options As ConnectionOptions)
            _path = path
        End Sub

        ''' <summary>Only this machine can be reached: "\\.\root\cimv2", "\\localhost\..." or its own name.</summary>
        Public Sub Connect()
            Dim host As String = Regex.Match(_path, "^\\\\([^\\]+)\\").Groups(1).Value
            If host <> "" AndAlso host <> "." AndAlso Not host.Equals("localhost", StringComparison.OrdinalIgnoreCase) AndAlso Not host.Equals(Environment.MachineName, StringComparison.OrdinalIgnoreCase) Then
                Throw New ManagementException("The RPC server is unavailable: " & host)
            End If
        End Sub
    End Class

    Public Class ObjectQuery
        Public Sub New(queryString As String)
            Me.QueryString = queryString
        End Sub
        Public Property QueryString As String
    End Class

    Public Class ManagementObject
        Private ReadOnly _values As Dictionary(Of String, Object)

        Friend Sub New(values As Dictionary(Of String, Object))
            _values = values
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Dim v As Object = Nothing
                If Not _values.TryGetValue(propertyName, v) Then Throw New ManagementException("Not found: " & propertyName)
                Return v
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Inherits ObjectModel.ReadOnlyCollection(Of ManagementObject)
        Friend Sub New(items As IList(Of ManagementObject))
            MyBase.New(items)
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly _query As String

        Public Sub New(queryString As String)
            _query = queryString
        End Sub
        Public Sub New(scope As String, queryString As String)
            _query = queryString
        End Sub
        Public Sub New(scope As ManagementScope, query As ObjectQuery)
            _query = query.QueryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim m As Match = Regex.Match(_query, "^\s*select\s+.+?\s+from\s+(\w+)(?:\s+where\s+(.+))?\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ManagementException("Invalid query")
            Dim rows As List(Of Dictionary(Of String, Object))
            Select Case m.Groups(1).Value.ToLowerInvariant()
                Case "win32_service" : rows = Services()
                Case "win32_baseboard" : rows = BaseBoard()
                Case "win32_operatingsystem" : rows = OperatingSystem()
                Case "win32_computersystem" : rows = ComputerSystem()
                Case "win32_logicaldisk" : rows = LogicalDisks()
                Case Else : Throw New ManagementException("Invalid class")
            End Select
            ' WHERE: "Prop = value" terms joined by AND
            For Each term As Match In Regex.Matches(m.Groups(2).Value, "(\w+)\s*=\s*('(?:[^'\\]|\\.)*'|""[^""]*""|[^\s]+)")
                Dim name As String = term.Groups(1).Value
                Dim value As String = Regex.Unescape(term.Groups(2).Value.Trim("'"c, """"c))
                rows = rows.Where(Function(r) r.Keys.Any(Function(k) k.Equals(name, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(Convert.ToString(r(k)), value, StringComparison.OrdinalIgnoreCase))).ToList()
            Next
            Return New ManagementObjectCollection(rows.Select(Function(r) New ManagementObject(r)).ToList())
        End Function

        ''' <summary>A service here is a process run by mono-service; its name is the -m: name, else the assembly's name.</summary>
        Private Shared Function Services() As List(Of Dictionary(Of String, Object))
            Dim list As New List(Of Dictionary(Of String, Object))
            For Each procDir In Directory.GetDirectories("/proc")
                Dim pid As Integer
                If Not Integer.TryParse(Path.GetFileName(procDir), pid) Then Continue For
                Try
                    Dim args As String() = File.ReadAllText(Path.Combine(procDir, "cmdline")).Split(ChrW(0))
                    If Not args.Any(Function(a) a.EndsWith("mono-service.exe") OrElse a.EndsWith("mono-service2.exe")) Then Continue For
                    Dim name As String = args.Where(Function(a) a.StartsWith("-m:")).Select(Function(a) a.Substring(3)).FirstOrDefault()
                    If String.IsNullOrEmpty(name) Then name = Path.GetFileNameWithoutExtension(args.Last(Function(a) a.EndsWith(".exe") AndAlso Not a.Contains("mono-service")))
                    list.Add(New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {{"Name", name}, {"ProcessId", CUInt(pid)}, {"State", "Running"}, {"Started", True}})
                Catch ex As Exception
                End Try
            Next
            Return list
        End Function

        Private Shared Function BaseBoard() As List(Of Dictionary(Of String, Object))
            Dim list As New List(Of Dictionary(Of String, Object))
            Try
                Dim serial As String = File.ReadAllText("/sys/class/dmi/id/board_serial").Trim()
                If serial <> "" Then list.Add(New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {{"SerialNumber", serial}})
            Catch ex As Exception
            End Try
            Return list
        End Function

        Private Shared Function MemInfo(key As String) As ULong
            For Each line In File.ReadAllLines("/proc/meminfo")
                Dim m As Match = Regex.Match(line, "^" & key & ":\s+(\d+)")
                If m.Success Then Return ULong.Parse(m.Groups(1).Value)
            Next
            Return 0
        End Function

        ''' <summary>Memory in kilobytes, as WMI gives it.</summary>
        Private Shared Function OperatingSystem() As List(Of Dictionary(Of String, Object))
            Return New List(Of Dictionary(Of String, Object)) From {New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
                {"FreePhysicalMemory", MemInfo("MemAvailable")},
                {"FreeVirtualMemory", MemInfo("MemAvailable") + MemInfo("SwapFree")},
                {"TotalVirtualMemorySize", MemInfo("MemTotal") + MemInfo("SwapTotal")},
                {"TotalVisibleMemorySize", MemInfo("MemTotal")}}}
        End Function

        Private Shared Function ComputerSystem() As List(Of Dictionary(Of String, Object))
            Return New List(Of Dictionary(Of String, Object)) From {New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
                {"Name", Environment.MachineName}, {"TotalPhysicalMemory", MemInfo("MemTotal") * 1024UL}}}
        End Function

        ''' <summary>Mounted file systems; the name is the mount point (e.g. "/").</summary>
        Private Shared Function LogicalDisks() As List(Of Dictionary(Of String, Object))
            Dim list As New List(Of Dictionary(Of String, Object))
            For Each d In DriveInfo.GetDrives()
                Try
                    list.Add(New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
                        {"Name", d.Name}, {"Size", CULng(d.TotalSize)}, {"FreeSpace", CULng(d.AvailableFreeSpace)},
                        {"FileSystem", d.DriveFormat}, {"DriveType", CUInt(d.DriveType)}})
                Catch ex As Exception
                End Try
            Next
            Return list
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
