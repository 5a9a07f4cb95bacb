Imports System.IO
Imports Xunit

' The plugin keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the engine's part: builds the settings tables the way 032 modCommonAll does, hands them to a new
''' comClass as the run path does, and prepares a run as Execute does once the licence check has passed.
''' The FTP server is Pure-FTPd from .ci/services.d/pluginFTP.sh; its user's home is the server's root.
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "pluginFTP.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    Friend ReadOnly FtpHost As String = Env("PLUGINFTP_HOST", "localhost")
    Friend ReadOnly FtpPort As String = Env("PLUGINFTP_PORT", "18021")
    Friend ReadOnly FtpUser As String = Env("PLUGINFTP_USER", "ftptest")
    Friend ReadOnly FtpPassword As String = Env("PLUGINFTP_PASSWORD", "ftptest-pw1")
    Friend ReadOnly FtpHome As String = Env("PLUGINFTP_HOME", "/tmp/pluginFTP/home")

    Private Function Env(name As String, fallback As String) As String
        Return If(Environment.GetEnvironmentVariable(name), fallback)
    End Function

    Friend Function NewPlugin(command As String) As pluginFTP.comClass
        Dim plugin As New pluginFTP.comClass
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
        pluginFTP.modCommon.gCommandName = command
        pluginFTP.modCommon.gError = False
        pluginFTP.modCommon.gUpdatedVariables.Rows.Clear()
        Return plugin
    End Function

    ''' <summary>
    ''' The run data of the commands that share frmCommandFTP's layout (slot n is the form's field n - 1):
    ''' this server and user, a 30 s timeout, no retries, image mode, passive, no throttle. The slots
    ''' given as (index, value) pairs are set on top.
    ''' </summary>
    Friend Function FtpData(ParamArray slots() As Object) As String()
        Dim d(45) As String
        For i As Integer = 0 To 45 : d(i) = "" : Next
        d(1) = FtpHost : d(2) = FtpUser : d(3) = FtpPassword : d(4) = FtpPort
        d(12) = "30" : d(13) = "0" : d(14) = "Image" : d(15) = "1" : d(29) = "0" : d(32) = "0"
        For i As Integer = 0 To slots.Length - 1 Step 2
            d(CInt(slots(i))) = CStr(slots(i + 1))
        Next
        Return d
    End Function

    Friend Function ErrorMessage(plugin As pluginFTP.comClass) As String
        Return plugin.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>A fresh directory under the FTP user's home, owned by that user; returns its path on disk.</summary>
    Friend Function RemoteDir(name As String) As String
        Dim dir As String = Path.Combine(FtpHome, name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Chown(dir)
        Return dir
    End Function

    ''' <summary>Hands files made here to the FTP user, so the server may rename and delete them.</summary>
    Friend Sub Chown(path As String)
        Using p As Process = Process.Start(New ProcessStartInfo("chown", "-R " & FtpUser & " " & path) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub

    Friend Function NewDir(name As String) As String
        Dim dir As String = Path.Combine(Work, name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

End Module
