' Runs one command on a remote host with the IPWorks Rexec component and can store its standard
' output and standard error in variables. Execute starts the command, and the output then arrives
' through the OnStdout and OnStderr handlers. Those handlers build the full text in module fields
' and also log each finished line. RunREXEC polls a flag that OnDisconnected sets, then stores the
' collected text. Because the buffers and the flag are module fields, RunREXEC clears them at the
' start of every run.
Imports System.Threading
Imports nsoftware.IPWorks

Module modREXEC

	''' <summary>
	''' Hold only the current, unfinished line of each stream; they are cleared each time a line is
	''' logged.
	''' </summary>
	Dim lineStdOut As String
	Dim lineStdErr As String

	''' <summary>
	''' Hold the whole output of each stream, with a new line added after every completed line.
	''' </summary>
	Dim lStdOut As String
	Dim lStdErr As String
	''' <summary>
	''' Set only by OnDisconnected; the wait loop in RunREXEC ends when it turns True.
	''' </summary>
	Dim bDisconnected As Boolean

	Dim WIthEvents lREXEC As Rexec

	''' <summary>
	''' Data(5) is the command and Data(3) and Data(4) the login. Data(14) and Data(15) choose
	''' whether output is saved. The names of the target variables come from orgData(6) and
	''' orgData(7).
	''' </summary>
	Friend Sub RunREXEC(ByVal Data() As String, ByVal orgData() As String)

        ' 0 REXEC Settings
        ' 1 Server = SERVER
        ' 2 Timeout = TIMEOUT
        ' 3 Account
        ' 4 Username = USERNAME
        ' 5 Password = PASSWORD
        ' 6 Command
        ' 7 Command = COMMAND
        ' 8 Attributes
        ' 9 Firewall
        '10 AutoDetect = FIREWALLDETECT
        '11 FirewallType = FIREWALLTYPE
        '12 FirewallHost = FIREWALLHOST
        '13 FirewallPort = FIREWALLPORT
        '14 FirewallUser = FIREWALLUSER
        '15 FirewallPassword = FIREWALLPASSWORD
        '16 Output
        '17 StdOut = STDOUT
        '18 StdErr = STDERR

        Try

            LogMessage("-- REXEC execute [" & Data(5) & "] on [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            lREXEC = New Rexec
            ' Clearing these is needed because module fields keep their values, and otherwise the
            ' last run's output or flag would carry over.
            bDisconnected = FALSE
            lStdOut = ""
            lStdErr = ""
            lineStdOut = ""
            lineStdErr = ""

            With lREXEC

                .Config("GuiAvailable=False")
                ' With Data(15) "0", the standard error stream is switched off, so OnStderr has
                ' nothing to collect.
                If Data(15) = "0" Then .Config("EnableStderr=False")

                .LocalPort = 0
                .RemoteHost = Data(1)
                .Timeout = Integer.Parse(Data(2))

                ' Configure Firewall
                .Firewall.AutoDetect = Data(8)
                If .Firewall.AutoDetect Then
                    LogMessage(" • firewall set to autodetect", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    LogMessage(" • firewall set to " & Data(9), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
                ' Each firewall and account field is set only when its value is non-empty, keeping
                ' the component's defaults otherwise.
                If Not Data(9) = "" Then .Firewall.FirewallType = [Enum].Parse(GetType(nsoftware.IPWorks.FirewallTypes), Data(9))
                If Not Data(10) = "" Then .Firewall.Host = Data(10)
                If Not Data(11) = "" Then .Firewall.Port = Int32.Parse(Data(11))
                If Not Data(12) = "" Then .Firewall.User = Data(12)
                If Not Data(13) = "" Then .Firewall.Password = Data(13)

                If Not Data(3) = "" Then .RemoteUser = Data(3)
                If Not Data(4) = "" Then .RemotePassword = Data(4)

                LogMessage(" • executing command: " & Data(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                ' Output arrives through the events below. The wait ends when OnDisconnected sets
                ' the flag, checked every 25 ms, or when the Timeout setting (if above 0) runs out.
                .Execute(Data(5))
                ' For example, with Timeout 30 the deadline is 30 seconds after Execute returns;
                ' with 0, the deadline is never checked.
                Dim waitDeadline As DateTime = DateTime.Now.AddSeconds(.Timeout)
                Do Until bDisconnected
                    ' The thrown TimeoutException goes to the Catch below, so nothing is saved to
                    ' variables, and Finally still disposes the component.
                    If .Timeout > 0 AndAlso DateTime.Now > waitDeadline Then Throw New TimeoutException("REXEC command did not finish within the timeout.")
                    Thread.Sleep(25)
                Loop

                ' Saving happens only after disconnect, so the variables receive the complete text
                ' with a new line after each finished line.
                If Data(14) = "1" Then
                    Save2Variable(orgData(6), lStdOut)
                    LogMessage(" • saved stdOut to variable " & orgData(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
                If Data(15) = "1" Then
                    Save2Variable(orgData(7), lStdErr)
                    LogMessage(" • saved stdErr to variable " & orgData(7), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If

            End With

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Disposing here releases the component on success, error or timeout, and clearing the
            ' field lets the next run create a new one.
            If lREXEC IsNot Nothing Then
                lREXEC.Dispose()
                lREXEC = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Each standard-error line is also logged as an error. Any exception is swallowed so that a
    ''' failure here does not affect the component's event call.
    ''' </summary>
    Private Sub lREXEC_OnStderr(ByVal sender As Object, ByVal e As RexecStderrEventArgs) Handles lREXEC.OnStderr

        Try
            lStdErr = lStdErr & e.Text
            lineStdErr = lineStdErr & e.Text
            ' EOL marks the end of a line, which is when the line buffer is logged and cleared.
            If e.EOL Then
                lStdErr = lStdErr & vbNewLine
                LogMessage(">>> ERROR: " & lineStdErr, LogMessageEnum.eError, True)
                lineStdErr = ""
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same buffering as OnStderr, but lines are logged as normal messages.
    ''' </summary>
    Private Sub lREXEC_OnStdout(ByVal sender As Object, ByVal e As RexecStdoutEventArgs) Handles lREXEC.OnStdout

        Try
            lStdOut = lStdOut & e.Text
            lineStdOut = lineStdOut & e.Text
            If e.EOL Then
                lStdOut = lStdOut & vbNewLine
                LogMessage(" • stdOut: " & lineStdOut, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                lineStdOut = ""
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Its only job is to end the polling loop in RunREXEC.
    ''' </summary>
    Private Sub lREXEC_OnDisconnected(ByVal sender As Object, ByVal e As RexecDisconnectedEventArgs) Handles lREXEC.OnDisconnected

        bDisconnected = True

    End Sub

End Module
