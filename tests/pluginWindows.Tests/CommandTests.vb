Imports System.IO
Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' One run per command through the module function Execute calls once the licence check has passed. RegEdit
''' works on Mono's registry (HKEY_CURRENT_USER); ServicesControl controls a service that mono-service runs,
''' through WMI (the stand-in in stubs/System.Management), as Mono has no service manager.
''' </summary>
Public Class CommandTests

    Private Shared Function NewKey() As String
        Return "Software\pluginWindows.Tests\" & Guid.NewGuid().ToString("N")
    End Function

    Private Shared Function RegEdit(key As String, action As String, Optional readName As String = "", Optional writeName As String = "", Optional writeType As String = "", Optional writeValue As String = "", Optional deleteName As String = "", Optional subkey As String = "", Optional tree As String = "0") As String()
        Return Data("2", key, action, readName, "<RegValue>", writeName, writeType, writeValue, deleteName, subkey, tree)
    End Function

    <Fact>
    Public Sub RegEditWritesReadsAndDeletesAValue()
        Dim key As String = NewKey()
        Using plugin As pluginWindows.comClass = NewPlugin("RegEdit")
            Dim args As String() = RegEdit(key, "WRITE", writeName:="Greeting", writeType:="String", writeValue:="hello")
            pluginWindows.modRegEdit.RunRegEdit(args, args)
            Assert.Equal("hello", Registry.CurrentUser.OpenSubKey(key).GetValue("Greeting"))

            args = RegEdit(key, "READ", readName:="Greeting")
            pluginWindows.modRegEdit.RunRegEdit(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("hello", UpdatedVariable(plugin, "<RegValue>"))

            args = RegEdit(key, "DELETE", deleteName:="Greeting")
            pluginWindows.modRegEdit.RunRegEdit(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Null(Registry.CurrentUser.OpenSubKey(key).GetValue("Greeting"))

            ' reading or deleting it again is an error
            args = RegEdit(key, "READ", readName:="Greeting")
            pluginWindows.modRegEdit.RunRegEdit(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("value [Greeting] not found", ErrorMessage(plugin))
            pluginWindows.modCommon.gError = False
            args = RegEdit(key, "DELETE", deleteName:="Greeting")
            pluginWindows.modRegEdit.RunRegEdit(args, args)
            Assert.True(plugin.RunError)
        End Using
        Registry.CurrentUser.DeleteSubKeyTree(key)
    End Sub

    <Fact>
    Public Sub RegEditWritesAndReadsTheOtherValueTypes()
        Dim key As String = NewKey()
        Using plugin As pluginWindows.comClass = NewPlugin("RegEdit")
            For Each c In {({"DWord", "42", "42"}), ({"MultiString", "one[CrLf]two", "one" & vbCrLf & "two"}), ({"Binary", "01-0a-FF", "01-0A-FF"})}
                Dim args As String() = RegEdit(key, "WRITE", writeName:=c(0), writeType:=c(0), writeValue:=c(1))
                pluginWindows.modRegEdit.RunRegEdit(args, args)
                Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(key)
                    Assert.Equal(c(0), k.GetValueKind(c(0)).ToString())
                End Using
                args = RegEdit(key, "READ", readName:=c(0))
                pluginWindows.modRegEdit.RunRegEdit(args, args)
                Assert.Equal(c(2), UpdatedVariable(plugin, "<RegValue>"))
            Next
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            ' a DWord must be a number
            Dim bad As String() = RegEdit(key, "WRITE", writeName:="Bad", writeType:="DWord", writeValue:="many")
            pluginWindows.modRegEdit.RunRegEdit(bad, bad)
            Assert.True(plugin.RunError)
        End Using
        Registry.CurrentUser.DeleteSubKeyTree(key)
    End Sub

    <Fact>
    Public Sub RegEditDeletesASubkeyOnlyWithItsTreeWhenItHasSubkeys()
        Dim key As String = NewKey()
        Registry.CurrentUser.CreateSubKey(key & "\Leaf").Dispose()
        Registry.CurrentUser.CreateSubKey(key & "\Branch\Twig").Dispose()
        Using plugin As pluginWindows.comClass = NewPlugin("RegEdit")
            Dim args As String() = RegEdit(key, "DELETESUBKEY", subkey:="Leaf")
            pluginWindows.modRegEdit.RunRegEdit(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            args = RegEdit(key, "DELETESUBKEY", subkey:="Branch")
            pluginWindows.modRegEdit.RunRegEdit(args, args)
            Assert.True(plugin.RunError)
            Assert.NotNull(Registry.CurrentUser.OpenSubKey(key & "\Branch"))
            args = RegEdit(key, "DELETESUBKEY", subkey:="Branch", tree:="1")
            pluginWindows.modRegEdit.RunRegEdit(args, args)
            Assert.Equal(0, Registry.CurrentUser.OpenSubKey(key).SubKeyCount)
        End Using
        Registry.CurrentUser.DeleteSubKeyTree(key)
    End Sub

    ''' <summary>Status into a variable, then STOP, through WMI, on a service run by mono-service.</summary>
    <Fact>
    Public Sub ServicesControlReadsTheStatusAndStopsAServiceThroughWMI()
        Dim name As String = "pwTest" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim state As String = Path.Combine(Path.GetTempPath(), name & ".state")
        Dim pid As Integer = StartService(name, state)
        Try
            Using plugin As pluginWindows.comClass = NewPlugin("ServicesControl")
                Dim args As String() = Data("localhost", name, "0", "", "1", "<ServiceStatus>", "0", "", "1", "0", "")
                pluginWindows.modServicesControl.RunServicesControl(args, args)
                Assert.False(plugin.RunError, ErrorMessage(plugin))
                Assert.Equal("Running", UpdatedVariable(plugin, "<ServiceStatus>"))

                args = Data("localhost", name, "1", "STOP", "0", "", "0", "", "1", "0", "")
                pluginWindows.modServicesControl.RunServicesControl(args, args)
                Assert.False(plugin.RunError, ErrorMessage(plugin))
                Assert.Equal("stopped", File.ReadAllText(state))
                Assert.False(Running(pid))
            End Using
        Finally
            If Running(pid) Then Process.GetProcessById(pid).Kill()
            File.Delete(state)
        End Try
    End Sub

    <Fact>
    Public Sub ServicesControlReportsWhatItCannotReach()
        Using plugin As pluginWindows.comClass = NewPlugin("ServicesControl")
            ' WMI with an account: the computer is the part after "@"
            Dim args As String() = Data("admin:secret@far-host", "Spooler", "0", "", "1", "<ServiceStatus>", "0", "", "1", "0", "")
            pluginWindows.modServicesControl.RunServicesControl(args, args)
            Assert.True(plugin.RunError)
            Assert.EndsWith("unavailable: far-host", ErrorMessage(plugin))
            ' a service WMI does not know
            plugin.SettingsRuntime.Rows(0)("ErrorMessage") = ""
            args = Data("localhost", "NoSuchService", "1", "START", "0", "", "0", "", "1", "0", "")
            pluginWindows.modServicesControl.RunServicesControl(args, args)
            Assert.Contains("service [NoSuchService] not found", ErrorMessage(plugin))
            ' without WMI the service manager is asked, which Mono does not have
            plugin.SettingsRuntime.Rows(0)("ErrorMessage") = ""
            args = Data("localhost", "NoSuchService", "0", "", "1", "<ServiceStatus>", "0", "", "0", "0", "")
            pluginWindows.modServicesControl.RunServicesControl(args, args)
            Assert.StartsWith(">>> ERROR in ServicesControl: ", ErrorMessage(plugin))
            Assert.Null(UpdatedVariable(plugin, "<ServiceStatus>"))
        End Using
    End Sub

    ''' <summary>Starts the test service under mono-service (which leaves a daemon) and waits until it has started.</summary>
    Private Shared Function StartService(name As String, state As String) As Integer
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pluginWindows.TestService.exe")
        Dim lockFile As String = Path.Combine(Path.GetTempPath(), name & ".lock")
        Dim psi As New ProcessStartInfo("mono-service", "-l:" & lockFile & " -m:" & name & " " & exe) With {.UseShellExecute = False}
        psi.EnvironmentVariables("PLUGINWINDOWS_SVC_STATE") = state
        Process.Start(psi).WaitForExit()
        For i As Integer = 1 To 100
            If File.Exists(state) AndAlso File.ReadAllText(state) = "started" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("started", File.ReadAllText(state))
        Return Integer.Parse(File.ReadAllText(lockFile).Trim())
    End Function

    ''' <summary>The process runs while it has a command line (a zombie has none).</summary>
    Private Shared Function Running(pid As Integer) As Boolean
        Dim cmdline As String = "/proc/" & pid.ToString() & "/cmdline"
        Return File.Exists(cmdline) AndAlso File.ReadAllText(cmdline) <> ""
    End Function

End Class
