Imports System.IO
Imports System.Threading

''' <summary>
''' Plays the engine's part as Trigger_EXTERNAL (032 modCommonDaemons.ExternalTrigger) does and prepares the run as Execute
''' does once the engine has found the trigger registered; tests call modFTP.TriggerFTP. The servers are those
''' of .ci/services.d/pluginFTP.sh: Pure-FTPd (FTP) and sshd (SFTP) on 127.0.0.1, one user whose home is
''' $PLUGINFTP_HOME; the tests write their files there directly.
''' </summary>
Friend Module Host
    Friend ReadOnly LogDir As String = Path.Combine(Path.GetTempPath(), "triggerFTP.Tests", "log")
    Friend ReadOnly Server As String = If(Environment.GetEnvironmentVariable("PLUGINFTP_HOST"), "localhost")
    Friend ReadOnly FtpPort As String = If(Environment.GetEnvironmentVariable("PLUGINFTP_PORT"), "18021")
    Friend ReadOnly SshPort As String = If(Environment.GetEnvironmentVariable("PLUGINFTP_SSH_PORT"), "18022")
    Friend ReadOnly User As String = If(Environment.GetEnvironmentVariable("PLUGINFTP_USER"), "ftptest")
    Friend ReadOnly Password As String = If(Environment.GetEnvironmentVariable("PLUGINFTP_PASSWORD"), "ftptest-pw1")
    Friend ReadOnly Home As String = If(Environment.GetEnvironmentVariable("PLUGINFTP_HOME"), "/tmp/pluginFTP/home")

    Friend Function NewTrigger() As triggerFTP.comClass
        Dim trigger As New triggerFTP.comClass
        trigger.Settings = Settings(LogDir)
        trigger.SettingsRuntime = SettingsRuntime()
        trigger.SettingsDB = SettingsDB()
        triggerFTP.modCommon.gErrorList = New Collection
        triggerFTP.modCommon.bInteractive = False
        Return trigger
    End Function

    Friend Function ErrorMessage(trigger As triggerFTP.comClass) As String
        Return trigger.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>
    ''' The setup data as frmTriggerSetup saves it (slots 0 to 40, the password without its marker): name "FTP"
    ''' or "FTP Hotfolder", protocol "FTP" (no TLS, passive) or "SFTP" (password login, default algorithms);
    ''' stableSeconds above 0 turns on the hotfolder's second listing after that many seconds.
    ''' </summary>
    Friend Function Data(name As String, protocol As String, root As String, pattern As String, subdirs As Boolean, Optional stableSeconds As Integer = 0) As String()
        Dim d(40) As String
        For i As Integer = 0 To d.Length - 1
            d(i) = ""
        Next
        d(0) = name : d(1) = Server : d(2) = User : d(3) = Password
        d(4) = If(protocol = "SFTP", SshPort, FtpPort)
        d(5) = root : d(6) = pattern : d(7) = If(subdirs, "1", "0")
        d(8) = "30" : d(9) = "0" : d(10) = "0" : d(12) = "None" : d(13) = "0" : d(14) = "0" : d(15) = "1"
        d(16) = "CurrentUser" : d(18) = "None" : d(23) = protocol : d(24) = "PASSWORD" : d(27) = "1111" : d(28) = "1"
        d(38) = If(stableSeconds > 0, "1", "0") : d(39) = stableSeconds.ToString()
        Return d
    End Function

    ''' <summary>A fresh folder under the FTP user's home, readable by that user.</summary>
    Friend Function NewRoot(name As String) As String
        Return NewDir(Path.Combine(Home, "trigger064"), name)
    End Function

    ''' <summary>Writes a file whose modification time lies a minute back, as a finished upload's would.</summary>
    Friend Sub PutFile(dir As String, name As String, text As String)
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, name)
        IO.File.WriteAllText(file, text)
        IO.File.SetLastWriteTime(file, Date.Now.AddMinutes(-1))
    End Sub

    ''' <summary>Appends to the file every 100 ms, as an upload still running would, until the token is cancelled.</summary>
    Friend Function Grow(file As String, stopGrowing As CancellationToken) As Thread
        IO.File.WriteAllText(file, "start" & vbLf)
        Dim t As New Thread(Sub()
                                While Not stopGrowing.IsCancellationRequested
                                    IO.File.AppendAllText(file, New String("x"c, 100) & vbLf)
                                    Thread.Sleep(100)
                                End While
                            End Sub)
        t.Start()
        Return t
    End Function

    Friend Function Rows(trigger As triggerFTP.comClass) As DataRow()
        Return trigger.RecordData.Rows.Cast(Of DataRow)().ToArray()
    End Function

End Module
