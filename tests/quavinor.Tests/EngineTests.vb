Imports System.IO
Imports Xunit
Imports quavinor

''' <summary>
''' The engine's own routines, run as Initialize runs them once the licence has been checked.
''' </summary>
Public Class EngineTests

    Public Sub New()
        Host.Start()
    End Sub

    <Fact>
    Public Sub IniEncryptionRoundTrip()
        Dim ini As String = Path.Combine(Path.GetTempPath(), "quavinor1-" & Guid.NewGuid().ToString("N") & ".ini")
        Dim content As String = ";quavinor configuration" & vbCrLf & "[CONFIGURATION]" & vbCrLf & "TITLE=Daemon one" & vbCrLf
        File.WriteAllText(ini, content, System.Text.Encoding.Default)
        Try
            modCommonDaemons.EncryptFile(ini)
            Assert.True(isEncrypted(ini))
            Assert.DoesNotContain("Daemon one", File.ReadAllText(ini, System.Text.Encoding.Default))
            Assert.Equal(content, GetDecrypted(ini))
            ' A second pass leaves an encrypted file as it is.
            Dim once As String = File.ReadAllText(ini, System.Text.Encoding.Default)
            modCommonDaemons.EncryptFile(ini)
            Assert.Equal(once, File.ReadAllText(ini, System.Text.Encoding.Default))
        Finally
            File.Delete(ini)
        End Try
    End Sub

    <Fact>
    Public Sub LogEventWritesToTheInstancesEventSource()
        Dim marker As String = "quavinor test " & Guid.NewGuid().ToString("N")
        LogEvent(marker, EventLogEntryType.Warning)
        Dim found = New EventLog("Application").Entries.Cast(Of EventLogEntry).FirstOrDefault(Function(e) e.Message.Contains(marker))
        Assert.NotNull(found)
        Assert.Equal("quavinor1", found.Source)
        Assert.Equal(EventLogEntryType.Warning, found.EntryType)
    End Sub

End Class
