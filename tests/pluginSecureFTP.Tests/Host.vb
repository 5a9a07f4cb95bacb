Imports System.IO
Imports Xunit

' The plugin keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the engine's part: builds the settings tables the way 032 modCommonAll does, hands them to a new
''' comClass as the run path does, and prepares a run as Execute does once the licence check has passed.
''' The servers are Pure-FTPd (explicit TLS) and sshd from .ci/services.d/pluginFTP.sh, with one user whose
''' home is the root of both.
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "pluginSecureFTP.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    Friend ReadOnly FtpHost As String = Env("PLUGINFTP_HOST", "localhost")
    Friend ReadOnly FtpPort As String = Env("PLUGINFTP_PORT", "18021")
    Friend ReadOnly FtpUser As String = Env("PLUGINFTP_USER", "ftptest")
    Friend ReadOnly FtpPassword As String = Env("PLUGINFTP_PASSWORD", "ftptest-pw1")
    Friend ReadOnly FtpHome As String = Env("PLUGINFTP_HOME", "/tmp/pluginFTP/home")
    Friend ReadOnly SshPort As String = Env("PLUGINFTP_SSH_PORT", "18022")
    Friend ReadOnly AuthorizedKeys As String = Env("PLUGINFTP_AUTHKEYS", "/tmp/pluginFTP/authorized_keys")

    Private Function Env(name As String, fallback As String) As String
        Return If(Environment.GetEnvironmentVariable(name), fallback)
    End Function

    Friend Function NewPlugin(command As String) As pluginSecureFTP.comClass
        Dim plugin As New pluginSecureFTP.comClass
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
        pluginSecureFTP.modCommon.gCommandName = command
        pluginSecureFTP.modCommon.gError = False
        pluginSecureFTP.modCommon.gUpdatedVariables.Rows.Clear()
        Return plugin
    End Function

    ''' <summary>
    ''' The run data of FTPS (frmCommandFTP, slot n is the form's field n - 1): this server and user, explicit
    ''' TLS 1.2 with the data channel encrypted, a 30 s timeout, no retries, image mode, passive. The slots
    ''' given as (index, value) pairs are set on top.
    ''' </summary>
    Friend Function FtpsData(ParamArray slots() As Object) As String()
        Dim d(42) As String
        For i As Integer = 0 To 42 : d(i) = "" : Next
        d(1) = FtpHost : d(2) = FtpUser : d(3) = FtpPassword : d(4) = FtpPort
        d(12) = "30" : d(13) = "0" : d(14) = "Image" : d(15) = "1" : d(20) = "Explicit" : d(21) = "0" : d(22) = "0"
        d(29) = "0" : d(32) = "0" : d(40) = "TLS12" : d(41) = "1"
        Return Fill(d, slots)
    End Function

    ''' <summary>The run data of SFTP (frmCommandsFTP): this server, password login, no retries, binary mode.</summary>
    Friend Function SftpData(ParamArray slots() As Object) As String()
        Dim d(42) As String
        For i As Integer = 0 To 42 : d(i) = "" : Next
        d(1) = FtpHost : d(2) = FtpUser : d(3) = FtpPassword : d(4) = "PASSWORD" : d(17) = "0" : d(19) = "Image" : d(24) = SshPort
        Return Fill(d, slots)
    End Function

    Private Function Fill(d As String(), slots As Object()) As String()
        For i As Integer = 0 To slots.Length - 1 Step 2
            d(CInt(slots(i))) = CStr(slots(i + 1))
        Next
        Return d
    End Function

    ''' <summary>Makes a key pair with ssh-keygen and lets the server accept its public half; returns the private key file.</summary>
    Friend Function MakeKey(passphrase As String) As String
        Dim key As String = Path.Combine(NewDir("key"), "id_rsa")
        Using p As Process = Process.Start(New ProcessStartInfo("ssh-keygen", "-q -t rsa -b 2048 -m PEM -N " & passphrase & " -f " & key) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        File.AppendAllText(AuthorizedKeys, File.ReadAllText(key & ".pub"))
        Return key
    End Function

    Friend Function ErrorMessage(plugin As pluginSecureFTP.comClass) As String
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
