Imports System.IO
Imports Xunit

' The plugin keeps its state in module globals, so its tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the engine's part: builds the settings tables the way 032 modCommonAll does, hands them to a new
''' comClass as the run path (modCommonDaemons.RunCommandsSubSub) does, and prepares a run as Execute does once the licence
''' check has passed. Tests then call the run module that Execute would call.
''' </summary>
Friend Module Host
    Friend ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "pluginIPtools.Tests")
    Friend ReadOnly LogDir As String = Path.Combine(Work, "log")
    Private ReadOnly Root As String = If(Environment.GetEnvironmentVariable("IPTOOLS_ROOT"), "/tmp/pluginIPtools")
    Friend ReadOnly MailRoot As String = If(Environment.GetEnvironmentVariable("IPTOOLS_MAIL"), Root & "/mail")
    Friend ReadOnly TftpRoot As String = If(Environment.GetEnvironmentVariable("IPTOOLS_TFTP"), Root & "/tftp")
    Friend ReadOnly WebRoot As String = If(Environment.GetEnvironmentVariable("IPTOOLS_WWW"), Root & "/www")
    Friend ReadOnly WebUrl As String = If(Environment.GetEnvironmentVariable("IPTOOLS_URL"), "http://127.0.0.1:18053")
    Friend ReadOnly Pop3Server As String = If(Environment.GetEnvironmentVariable("IPTOOLS_POP3"), "127.0.0.1:18110")
    Friend ReadOnly ImapServer As String = If(Environment.GetEnvironmentVariable("IPTOOLS_IMAP"), "127.0.0.1:18143")
    Friend ReadOnly TftpServer As String = If(Environment.GetEnvironmentVariable("IPTOOLS_TFTPSERVER"), "127.0.0.1:18069")
    Friend ReadOnly RexecServer As String = If(Environment.GetEnvironmentVariable("IPTOOLS_REXEC"), "127.0.0.1:18512")
    Friend ReadOnly RshServer As String = If(Environment.GetEnvironmentVariable("IPTOOLS_RSH"), "127.0.0.1:18514")

    Friend Function NewPlugin(command As String) As pluginIPtools.comClass
        Dim plugin As New pluginIPtools.comClass
        plugin.Settings = EngineTables.Settings(LogDir)
        plugin.SettingsDB = EngineTables.SettingsDB()
        plugin.SettingsRuntime = EngineTables.SettingsRuntime()
        pluginIPtools.modCommon.gCommandName = command
        pluginIPtools.modCommon.gError = False
        pluginIPtools.modCommon.gUpdatedVariables.Rows.Clear()
        Return plugin
    End Function

    ''' <summary>Data as the engine passes it: slot 0 is the command, the setup fields follow.</summary>
    Friend Function Data(ParamArray fields() As String) As String()
        Return New String() {""}.Concat(fields).ToArray()
    End Function

    ''' <summary>The value a run saved for a variable (as the host reads UpdatedVariables).</summary>
    Friend Function Variable(plugin As pluginIPtools.comClass, name As String) As String
        Dim row As DataRow = plugin.UpdatedVariables.Rows.Cast(Of DataRow)().LastOrDefault(Function(r) r("varName").ToString() = name)
        Return If(row Is Nothing, Nothing, row("varValue").ToString())
    End Function

    ''' <summary>Delivers a message into a dovecot user's maildir, as the local delivery agent would.</summary>
    Friend Sub Deliver(user As String, name As String, message As String)
        Dim dir As String = Path.Combine(MailRoot, user, "Maildir", "new")
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, name), message.Replace(vbCrLf, vbLf))
    End Sub

    ''' <summary>The maildir file names of a user's messages (new and cur), with their flags.</summary>
    Friend Function Mailbox(user As String) As String()
        Return {"new", "cur"}.SelectMany(Function(d) Directory.GetFiles(Path.Combine(MailRoot, user, "Maildir", d))).Select(Function(f) Path.GetFileName(f)).ToArray()
    End Function

    Friend Sub EmptyMailbox(user As String)
        For Each d As String In {"new", "cur"}
            Dim dir As String = Path.Combine(MailRoot, user, "Maildir", d)
            Directory.CreateDirectory(dir)
            For Each f As String In Directory.GetFiles(dir)
                File.Delete(f)
            Next
        Next
    End Sub

    Friend Function ErrorMessage(plugin As pluginIPtools.comClass) As String
        Return plugin.SettingsRuntime.Rows(0)("ErrorMessage").ToString()
    End Function

    ''' <summary>Everything the plugin wrote to its workflow logs so far.</summary>
    Friend Function WorkflowLog() As String
        If Not Directory.Exists(LogDir) Then Return ""
        Return String.Join(vbLf, Directory.GetFiles(LogDir, "*.log", SearchOption.AllDirectories).Select(Function(f) File.ReadAllText(f)))
    End Function

    Friend Function NewDir(name As String) As String
        Dim dir As String = Path.Combine(Work, name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

End Module
