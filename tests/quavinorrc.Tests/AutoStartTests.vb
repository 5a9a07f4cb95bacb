Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' AUTOSTARTSERVICES (012 modMain): at its start the service starts each engine quavinor1..NumDaemons whose
''' start mode is Automatic and that is not running, then runs its loop until it stops. The start modes stand
''' where Windows keeps them (Start under the service's key); the engine started stops at its own licence check.
''' </summary>
Public Class AutoStartTests

    <Fact>
    Public Sub OnlyTheAutomaticEngineIsStartedAndTheLoopShutsDown()
        Dim modes As New Dictionary(Of String, Integer) From {{"quavinor1", 2}, {"quavinor2", 4}, {"quavinor3", 3}}
        For Each mode In modes
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Services\" & mode.Key)
                key.SetValue("Start", mode.Value)
                key.Flush()
            End Using
            File.Delete(Path.Combine(Path.GetTempPath(), mode.Key & ".lock"))
        Next
        Try
            Dim log As String = Path.Combine(Path.GetDirectoryName(GetType(ServiceFixture).Assembly.Location), "Logging", "quavinorrc.log")
            Dim before As Integer = If(File.Exists(log), File.ReadAllText(log).Length, 0)
            Using rc As New ServiceFixture("AutoStartServices=1" & vbCrLf)
            End Using
            Dim lines As String = File.ReadAllText(log).Substring(before)
            Assert.Equal({"Auto-started service quavinor1 (quavinor1)"}, Regex.Matches(lines, "Auto-started.*?(?=\r?\n)").Cast(Of Match).Select(Function(m) m.Value))
            Assert.Contains("[MAIN][SHUTDOWN]", lines)
            Assert.DoesNotContain("ERROR", lines)
        Finally
            For Each mode In modes
                Registry.LocalMachine.DeleteSubKeyTree("SYSTEM\CurrentControlSet\Services\" & mode.Key, False)
            Next
        End Try
    End Sub
End Class
