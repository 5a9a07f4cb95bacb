' Runs one remote shell command through an IPWorks Rshell and collects its output. RunRSH resets
' the module-level buffers, configures a new Rshell from the positional Data array, starts the
' command, then waits until the OnDisconnected handler sets bDisconnected. Meanwhile the OnStdout
' and OnStderr handlers add each text chunk to a whole-output buffer and a current-line buffer,
' logging and clearing the line buffer at each end of line. After the wait, either stream can be
' stored in a variable named by orgData. The buffers and component are shared module fields, so
' only one run at a time is catered for.
Imports System.Runtime.CompilerServices
Imports nsoftware.IPWorks

Module modRSH

    ''' <summary>
    ''' Hold the current, unfinished output line until a chunk marked as end of line arrives.
    ''' </summary>
    Private lineStdOut, lineStdErr As String
    ''' <summary>
    ''' Whole output of the command, with lines joined by vbNewLine, saved to variables once the
    ''' command ends.
    ''' </summary>
    Private lStdOut As String
    Private lStdErr As String
    Private WithEvents lRSH As Rshell
    ''' <summary>
    ''' Set only by OnDisconnected; RunRSH's wait loop repeats until it turns True.
    ''' </summary>
    Private bDisconnected As Boolean

    Friend Sub RunRSH(ByVal Data() As String, ByVal orgData() As String)

        Try
            LogMessage("-- RSH execute [" & Data(5) & "] on [" & Data(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            lRSH = New Rshell()

            ' Every shared field is reset here so output from an earlier run cannot leak into this
            ' one.
            bDisconnected = False
            lStdOut = ""
            lStdErr = ""
            lineStdOut = ""
            lineStdErr = ""

            With lRSH
                .Config("GuiAvailable=False")
                ' With Data(15) = "0", stderr is switched off here and also not saved below.
                If Data(15) = "0" Then .Config("EnableStderr=False")
                .LocalPort = 0
                .RemoteHost = Data(1)
                .Timeout = Integer.Parse(Data(2))

                ' proxy settings
                .Firewall.AutoDetect = CBool(Data(8))
                If .Firewall.AutoDetect Then
                    LogMessage(" • firewall set to autodetect", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                Else
                    LogMessage(" • firewall set to " & Data(9), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
                ' Enum.Parse matches the firewall type by name, so an unknown name throws and the
                ' run ends in the Catch block.
                If Data(9) <> "" Then .Firewall.FirewallType = [Enum].Parse(GetType(FirewallTypes), Data(9))
                If Data(10) <> "" Then .Firewall.Host = Data(10)
                If Data(11) <> "" Then .Firewall.Port = Integer.Parse(Data(11))
                If Data(12) <> "" Then .Firewall.User = Data(12)
                If Data(13) <> "" Then .Firewall.Password = Data(13)

                If Data(3) <> "" Then .RemoteUser = Data(3)

                LogMessage(" • executing command: " & Data(5), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                .Execute(Data(5))

                ' Waits, polling every 25 ms, until OnDisconnected fires, so lStdOut and lStdErr
                ' are complete before they are saved, or until the Timeout setting (if above 0) runs out.
                Dim waitDeadline As DateTime = DateTime.Now.AddSeconds(.Timeout)
                While Not bDisconnected
                    If .Timeout > 0 AndAlso DateTime.Now > waitDeadline Then Throw New TimeoutException("RSH command did not finish within the timeout.")
                    Threading.Thread.Sleep(25)
                End While

                ' The flags are compared with "1", while the variable names come from orgData; for
                ' example, Data(14) = "1" stores lStdOut in the variable named orgData(6).
                If Data(14) = "1" Then
                    Save2Variable(orgData(6), lStdOut)
                    LogMessage(" • saved stdOut to variable " & orgData(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If
                If Data(15) = "1" Then
                    Save2Variable(orgData(7), lStdErr)
                    LogMessage(" • saved stdErr to variable " & orgData(7), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                End If

            End With

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Releases the component whether the run finished, timed out or failed on a parse.
            If lRSH IsNot Nothing Then lRSH.Dispose()
        End Try

    End Sub

    Private Sub lRSH_OnStderr(sender As Object, e As RshellStderrEventArgs) Handles lRSH.OnStderr
        Try
            ' For example, chunks "ab" and then "c" with EOL leave "abc" plus a newline in lStdErr
            ' and log one error line, "abc".
            lStdErr &= e.Text
            lineStdErr &= e.Text
            If e.EOL Then
                lStdErr &= vbNewLine
                ' Stderr lines are always logged as errors with logging forced on, unlike stdout
                ' lines, which follow AutoLog.
                LogMessage(">>> ERROR: " & lineStdErr, LogMessageEnum.eError, True)
                lineStdErr = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lRSH_OnStdout(sender As Object, e As RshellStdoutEventArgs) Handles lRSH.OnStdout

        Try
            lStdOut &= e.Text
            lineStdOut &= e.Text
            If e.EOL Then
                lStdOut &= vbNewLine
                LogMessage(" • stdOut: " & lineStdOut, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                lineStdOut = ""
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub lRSH_OnDisconnected(sender As Object, e As RshellDisconnectedEventArgs) Handles lRSH.OnDisconnected
        bDisconnected = True
    End Sub


End Module
