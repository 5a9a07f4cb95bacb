Imports System.IO
Imports Xunit

''' <summary>
''' Runs Utilities.exe as the engine and the installer start it: from a Tools folder under the
''' install folder, with the job in the first argument. HOME points at a temp folder, so the
''' desktop is HOME/Desktop.
''' </summary>
Public Class UtilitiesTests
    Implements IDisposable

    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), "utilities-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly installDir As String = Path.Combine(root, "inst")
    Private ReadOnly desktop As String = Path.Combine(root, "home", "Desktop")
    Private ReadOnly shortcut As String = Path.Combine(desktop, "Launch Obterel.lnk")

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(installDir, "Tools"))
        Directory.CreateDirectory(Path.Combine(installDir, "Config"))
        Directory.CreateDirectory(desktop)
        Dim binDir As String = AppDomain.CurrentDomain.BaseDirectory
        For Each strFile As String In Directory.GetFiles(binDir)
            If strFile.EndsWith(".dll") Or Path.GetFileName(strFile).StartsWith("Utilities.exe") Then
                File.Copy(strFile, Path.Combine(installDir, "Tools", Path.GetFileName(strFile)))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(root, True)
    End Sub

    Private Function RunUtilities(ByVal strArguments As String) As Integer
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(installDir, "Tools", "Utilities.exe") & """ " & strArguments)
        info.UseShellExecute = False
        info.EnvironmentVariables("HOME") = Path.Combine(root, "home")
        info.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(root, "home", ".config")
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(info)
            Assert.True(p.WaitForExit(120000), "Utilities did not end")
            Return p.ExitCode
        End Using
    End Function

    Private ReadOnly Property LogText As String
        Get
            Dim strLog As String = Path.Combine(installDir, "Tools", "Utilities.log")
            Return If(File.Exists(strLog), File.ReadAllText(strLog), "")
        End Get
    End Property

    <Fact>
    Public Sub CreateDesktopShortcutPointsAtTheManagerInTheInstallFolder()
        Assert.Equal(0, RunUtilities("-CreateDesktopShortcut"))

        Assert.True(File.Exists(shortcut), LogText)
        Dim strLink As String = Text.Encoding.Unicode.GetString(File.ReadAllBytes(shortcut))
        Assert.Contains(installDir & "\ObterelManager.exe", strLink)
        Assert.Contains("Launch Obterel Manager", strLink)
    End Sub

    <Fact>
    Public Sub RollbackRemovesTheShortcutAndDecryptsTheConfiguration()
        ' The daemon configuration is encrypted with the machine ID, which is the computer name in
        ' upper case where the baseboard serial cannot be read; the shared ini is left plain.
        Dim strDaemon As String = ";" & vbNewLine & "[Settings]" & vbNewLine & "Name=Daemon 01"
        Dim strShared As String = ";" & vbNewLine & "[Shared]"
        File.WriteAllText(Path.Combine(installDir, "Config", "quavinor1.ini"), newEncrypt(strDaemon, Environment.MachineName.ToUpper), Text.Encoding.Default)
        File.WriteAllText(Path.Combine(installDir, "Config", "obterel5shared.ini"), strShared, Text.Encoding.Default)
        File.WriteAllText(shortcut, "")

        Assert.Equal(0, RunUtilities("-rollback"))

        Assert.False(File.Exists(shortcut))
        Assert.Equal(strDaemon, File.ReadAllText(Path.Combine(installDir, "Config", "quavinor1.ini"), Text.Encoding.Default))
        Assert.Equal(strShared, File.ReadAllText(Path.Combine(installDir, "Config", "obterel5shared.ini"), Text.Encoding.Default))
    End Sub

    <Fact>
    Public Sub AnUnknownSwitchDoesNothingAndNoSwitchEndsInTheErrorPath()
        Assert.Equal(0, RunUtilities("-nosuchjob"))
        Assert.Equal("", LogText)

        Assert.Equal(1, RunUtilities(""))
        Assert.Contains("ERROR in Main", LogText)
    End Sub

End Class
