' Keeps the active workflow's next fire time in step with its schedule settings, clears the
' program's global state at shutdown, and starts a directory listing. InitializeEventTimer reads a
' workflow's IntervalOrg and sets EventTimer, TriggerType and Runnable, then copies TriggerType
' into TriggerTypeOrg. DoReschedule applies a one-off "code,value" request held in
' gActiveWorkflow.Reschedule. Its reset path later restores the workflow from TriggerTypeOrg and
' IntervalOrg, so InitializeEventTimer must have run on the workflow first. All reschedule work
' acts on the shared gActiveWorkflow rather than on a passed-in object.
#Region " Namespaces: System, Microsoft.Win32, etc. "
Option Explicit On
Option Infer Off

Imports System.IO
Imports System.Net.Mail
Imports System.Configuration
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.NetworkInformation
Imports System.IO.Directory
Imports System.Threading
Imports System.ServiceProcess
Imports System.Security.Cryptography
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.Management.Automation
Imports ActiproSoftware.Products.SyntaxEditor
Imports ActiproSoftware.Text
Imports ActiproSoftware.Text.Parsing
Imports ActiproSoftware.Text.Lexing
Imports ActiproSoftware.ProductKey
Imports ActiproSoftware.Drawing
Imports System.Runtime.Remoting
#End Region

Partial Module modCommonDaemons

#Region " Declarations "

#End Region

#Region " Reschedule "

    ''' <summary>
    ''' Reads gActiveWorkflow.Reschedule as "code,value" and moves EventTimer by that amount, then
    ''' sets Reschedule to "[RESET]" so a later call can restore the original schedule. Passing
    ''' bReset = True skips the request and goes straight to the reset block. A code letter not
    ''' listed below leaves the timer and trigger type unchanged but still sets "[RESET]".
    ''' </summary>
    Private Sub DoReschedule(Optional ByVal bReset As Boolean = False)
        'UPDATE ACTIVE WORKFLOW TIMER

        Try
            Dim arResch As String()
            ' Saved before any change so each branch can tell whether the new timer differs from
            ' the current one.
            Dim strOldEventTimer As Date = gActiveWorkflow.EventTimer

            If Not bReset Then
                ' Element 0 is the code letter and element 1 the amount or time. A request without
                ' a comma makes arResch(1) throw, and the Catch below logs it.
                arResch = gActiveWorkflow.Reschedule.Split(CChar(","))

                Select Case arResch(0)
                    Case "I"
                        gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eNormal
                        ' Val turns the interpreted text into seconds, and a non-numeric value
                        ' gives 0. Formatting to the "dd-MMM-yyyy HH:mm:ss" string drops fractions
                        ' of a second before the value is stored back into the Date. For example,
                        ' "I,90" at 10:00:00 gives 10:01:30.
                        gActiveWorkflow.EventTimer = DateAdd(DateInterval.Second, Val(CommandInterpreter(arResch(1))), DateTime.Now).ToString("dd-MMM-yyyy HH:mm:ss")
                        gActiveWorkflow.LastRun = ""

                        ' If the request yields the same second as the current timer, nothing
                        ' moves, so the workflow falls back to its original schedule instead of
                        ' logging a reschedule.
                        If gActiveWorkflow.EventTimer <> strOldEventTimer Then
                            LogMessage("Rescheduling, Interval: " & CommandInterpreter(arResch(1)) & " [" & gActiveWorkflow.EventTimer & "]", modCommonAll.LogMessageEnum.eNormal, gAutoLog)
                        Else
                            GoTo ResetEventTimer
                        End If
                    ' The M, H, D, W and N codes follow the "I" pattern with minutes, hours, days,
                    ' weeks and months. "N" is months.
                    Case "M"
                        gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eNormal
                        gActiveWorkflow.EventTimer = DateAdd(DateInterval.Minute, Val(CommandInterpreter(arResch(1))), DateTime.Now).ToString("dd-MMM-yyyy HH:mm:ss")
                        gActiveWorkflow.LastRun = ""

                        If gActiveWorkflow.EventTimer <> strOldEventTimer Then
                            LogMessage("Rescheduling, +Minutes: " & CommandInterpreter(arResch(1)) & " [" & gActiveWorkflow.EventTimer & "]", modCommonAll.LogMessageEnum.eNormal, gAutoLog)
                        Else
                            GoTo ResetEventTimer
                        End If
                    Case "H"
                        gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eNormal
                        gActiveWorkflow.EventTimer = DateAdd(DateInterval.Hour, Val(CommandInterpreter(arResch(1))), DateTime.Now).ToString("dd-MMM-yyyy HH:mm:ss")
                        gActiveWorkflow.LastRun = ""

                        If gActiveWorkflow.EventTimer <> strOldEventTimer Then
                            LogMessage("Rescheduling, +Hours: " & CommandInterpreter(arResch(1)) & " [" & gActiveWorkflow.EventTimer & "]", modCommonAll.LogMessageEnum.eNormal, gAutoLog)
                        Else
                            GoTo ResetEventTimer
                        End If
                    Case "D"
                        gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eNormal
                        gActiveWorkflow.EventTimer = DateAdd(DateInterval.Day, Val(CommandInterpreter(arResch(1))), DateTime.Now).ToString("dd-MMM-yyyy HH:mm:ss")
                        gActiveWorkflow.LastRun = ""

                        If gActiveWorkflow.EventTimer <> strOldEventTimer Then
                            LogMessage("Rescheduling, +Days: " & CommandInterpreter(arResch(1)) & " [" & gActiveWorkflow.EventTimer & "]", modCommonAll.LogMessageEnum.eNormal, gAutoLog)
                        Else
                            GoTo ResetEventTimer
                        End If
                    Case "W"
                        gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eNormal
                        gActiveWorkflow.EventTimer = DateAdd(DateInterval.WeekOfYear, Val(CommandInterpreter(arResch(1))), DateTime.Now).ToString("dd-MMM-yyyy HH:mm:ss")
                        gActiveWorkflow.LastRun = ""

                        If gActiveWorkflow.EventTimer <> strOldEventTimer Then
                            LogMessage("Rescheduling, +Weeks: " & CommandInterpreter(arResch(1)) & " [" & gActiveWorkflow.EventTimer & "]", modCommonAll.LogMessageEnum.eNormal, gAutoLog)
                        Else
                            GoTo ResetEventTimer
                        End If
                    Case "N"
                        gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eNormal
                        gActiveWorkflow.EventTimer = DateAdd(DateInterval.Month, Val(CommandInterpreter(arResch(1))), DateTime.Now).ToString("dd-MMM-yyyy HH:mm:ss")
                        gActiveWorkflow.LastRun = ""

                        If gActiveWorkflow.EventTimer <> strOldEventTimer Then
                            LogMessage("Rescheduling, +Months: " & CommandInterpreter(arResch(1)) & " [" & gActiveWorkflow.EventTimer & "]", modCommonAll.LogMessageEnum.eNormal, gAutoLog)
                        Else
                            GoTo ResetEventTimer
                        End If
                    Case "T"
                        gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eDateTime
                        ' The value is an hour and minute, and ":00" is appended. For example,
                        ' "T,08:30" run on the 4th gives 08:30:00 on the 5th. The trigger type
                        ' becomes a single date/time with Interval "30".
                        gActiveWorkflow.EventTimer = DateAdd(DateInterval.Day, 1, DateTime.Now).ToString("dd-MMM-yyyy") & " " & CommandInterpreter(arResch(1)) & ":00"
                        gActiveWorkflow.Interval = "30"
                        gActiveWorkflow.LastRun = ""

                        If gActiveWorkflow.EventTimer <> strOldEventTimer Then
                            ' A time already in the past makes the workflow not runnable and
                            ' writes no log line. A future time is only logged.
                            If DateDiff(DateInterval.Second, DateTime.Now, gActiveWorkflow.EventTimer) < 0 Then
                                'OVERDUE
                                gActiveWorkflow.Runnable = False
                            Else
                                'NOT OVERDUE
                                LogMessage("Rescheduling, Tomorrow: " & CommandInterpreter(arResch(1)) & " [" & gActiveWorkflow.EventTimer & "]", modCommonAll.LogMessageEnum.eNormal, gAutoLog)
                            End If
                        Else
                            GoTo ResetEventTimer
                        End If
                    Case "S"
                        gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eDateTime
                        ' The interpreted value is stored as given and must convert to a Date, or
                        ' the Catch logs the failure. The log line below shows the raw value, not
                        ' the interpreted one.
                        gActiveWorkflow.EventTimer = CommandInterpreter(arResch(1))
                        gActiveWorkflow.Interval = "30"
                        gActiveWorkflow.LastRun = ""

                        If gActiveWorkflow.EventTimer <> strOldEventTimer Then
                            If DateDiff(DateInterval.Second, DateTime.Now, gActiveWorkflow.EventTimer) < 0 Then
                                'OVERDUE
                                gActiveWorkflow.Runnable = False
                            Else
                                'NOT OVERDUE
                                LogMessage("Rescheduling, Date/time: " & arResch(1) & " [" & gActiveWorkflow.EventTimer & "]", modCommonAll.LogMessageEnum.eNormal, gAutoLog)
                            End If
                        Else
                            GoTo ResetEventTimer
                        End If
                End Select

                ' Marks the request as consumed. Exit Sub keeps this normal path out of the reset
                ' block below.
                gActiveWorkflow.Reschedule = "[RESET]"
                Exit Sub
            End If

            '******************************************************************************************************************************************************
            'RESET EVENTTIMER
            '******************************************************************************************************************************************************
ResetEventTimer:
            ' Reached when bReset is True, or by GoTo when a request left the timer unchanged.
            gActiveWorkflow.Reschedule = ""
            gActiveWorkflow.TriggerType = gActiveWorkflow.TriggerTypeOrg
            ' Restores the trigger type and Interval from the values InitializeEventTimer
            ' recorded, so a one-off request does not change the standing schedule.
            gActiveWorkflow.Interval = CommandInterpreter(gActiveWorkflow.IntervalOrg)
            ' A time-of-day workflow is set for the same time tomorrow.
            If gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eTime Then
                'reschedule time for tomorrow
                gActiveWorkflow.EventTimer = DateAdd(DateInterval.Day, 1, CDate(DateTime.Now.ToString("dd-MMM-yyyy") & " " & Format(gActiveWorkflow.Interval, "HH:mm:ss"))).ToString("dd-MMM-yyyy HH:mm:ss")
            ElseIf gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eStartup Or gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eDate Or gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eDateTime Then
                ' Startup, date-only and date/time triggers are one-shot, so after a reset they
                ' are switched off instead of rescheduled.
                gActiveWorkflow.Runnable = False
            ElseIf gActiveWorkflow.TriggerType = modCommonAll.enumTriggerType.eNormal Then
                ' An interval workflow fires again Interval seconds from now. For example, "300"
                ' at 12:00:00 gives 12:05:00.
                gActiveWorkflow.EventTimer = DateAdd(DateInterval.Second, Val(gActiveWorkflow.Interval), DateTime.Now).ToString("dd-MMM-yyyy HH:mm:ss")
            End If
            LogMessage("Reset EventTimer", modCommonAll.LogMessageEnum.eNormal, gAutoLog)

            ' The trailer lines are written only when verbose logging is on. "Reset EventTimer"
            ' above is written on every reset.
            If gConfiguration.VerboseLogging Then
                LogMessage("[End.Reschedule]", modCommonAll.LogMessageEnum.eNormal, gAutoLog)
                LogMessage("[Workflow.Rescheduled.For." & gActiveWorkflow.EventTimer.ToString("dd-MMM-yyyy HH:mm:ss") & "]", modCommonAll.LogMessageEnum.eNormal, gAutoLog)
            End If
        Catch ex As Exception
            ' Any failure, including a bad split or an unconvertible date, is logged as an error
            ' and leaves the workflow in whatever state it had reached.
            LogMessage(">>> ERROR in Reschedule: " & ex.Message, modCommonAll.LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a workflow's IntervalOrg text into a trigger type and first EventTimer. "*FIXED*" uses
    ''' SetSpecialTimer. A text with both ":" and "-" is a date/time, ":" alone is a daily time, and
    ''' "-" alone is a date. "*ON-STARTUP*" and "*ON-SHUTDOWN*" turn the workflow off here. A "." is
    ''' logged as invalid, and any other text is read as a number of seconds.
    ''' </summary>
    Private Sub InitializeEventTimer(ByRef myWorkflow As clsWorkflow, Optional ByVal bRunNow As Boolean = False)
        'SET WORKFLOW TIMER
        Try
            ' Sets a default first, so branches that do not set EventTimer leave it at the current
            ' time.
            myWorkflow.EventTimer = DateTime.Now
            myWorkflow.Interval = CommandInterpreter(myWorkflow.IntervalOrg)

            If myWorkflow.Interval = "*FIXED*" Then
                myWorkflow.EventTimer = SetSpecialTimer(myWorkflow.Fixed, myWorkflow.RunTime, myWorkflow.RunDays)
                myWorkflow.TriggerType = modCommonAll.enumTriggerType.eFixed
                myWorkflow.LastRun = ""
            ElseIf myWorkflow.Interval.Contains(":") Or myWorkflow.Interval.Contains("-") Or myWorkflow.Interval = "*ON-STARTUP*" Then
                If myWorkflow.Interval.Contains(":") And myWorkflow.Interval.Contains("-") Then
                    'DATE AND TIME
                    myWorkflow.EventTimer = CDate(myWorkflow.Interval)

                    If DateDiff(DateInterval.Second, DateTime.Now, myWorkflow.EventTimer) < 0 Then
                        'OVERDUE
                        myWorkflow.Runnable = False
                    End If

                    myWorkflow.LastRun = ""
                    myWorkflow.TriggerType = modCommonAll.enumTriggerType.eDateTime
                ElseIf myWorkflow.Interval.Contains(":") And Not myWorkflow.Interval.Contains("-") Then
                    'TIME
                    myWorkflow.EventTimer = CDate(DateTime.Now.ToString("dd-MMM-yyyy") & " " & myWorkflow.Interval)

                    ' A daily time already passed today moves to tomorrow. For example, "06:00" at
                    ' 09:00 gives 06:00 on the next day.
                    If DateDiff(DateInterval.Second, DateTime.Now, myWorkflow.EventTimer) < 0 Then
                        'OVERDUE
                        myWorkflow.EventTimer = DateAdd(DateInterval.Day, 1, CDate(DateTime.Now.ToString("dd-MMM-yyyy") & " " & myWorkflow.Interval))
                    End If

                    myWorkflow.LastRun = ""
                    myWorkflow.TriggerType = modCommonAll.enumTriggerType.eTime
                ElseIf Not myWorkflow.Interval.Contains(":") And myWorkflow.Interval.Contains("-") _
                        And Not myWorkflow.Interval.Contains("*ON-STARTUP*") And Not myWorkflow.Interval.Contains("*ON-SHUTDOWN*") Then
                    'DATE ONLY
                    myWorkflow.EventTimer = CDate(myWorkflow.Interval & " " & DateTime.Now.ToString("HH:mm"))

                    ' The date gets the current hour and minute. A date earlier than that moment
                    ' makes the workflow not runnable.
                    If DateDiff(DateInterval.Second, DateTime.Now, myWorkflow.EventTimer) < 0 Then
                        myWorkflow.Runnable = False
                    End If

                    myWorkflow.LastRun = ""
                    myWorkflow.TriggerType = modCommonAll.enumTriggerType.eDate
                ElseIf myWorkflow.Interval.Contains("*ON-STARTUP*") Or myWorkflow.Interval.Contains("*ON-SHUTDOWN*") Then
                    ' This branch does not set TriggerType, so TriggerTypeOrg below copies
                    ' whatever TriggerType the workflow already held.
                    myWorkflow.Runnable = False
                End If
            ElseIf myWorkflow.Interval.Contains(".") Then
                ' A decimal seconds value such as "1.5" is rejected here. It is logged, and the
                ' trigger type keeps its earlier value.
                LogMessage(">>> ERROR in InitializeEventTimer: worklow [" & myWorkflow.Name & "] has an invalid 'Interval' setting: " & myWorkflow.Interval, modCommonAll.LogMessageEnum.eSystemError, True)
            Else
                'LAST RUN
                If bRunNow Then
                    ' Integer.Parse throws on text that is not a whole number, and the Catch below
                    ' logs it. Without bRunNow, EventTimer stays at the current time set above.
                    myWorkflow.EventTimer = Now.AddSeconds(Integer.Parse(myWorkflow.Interval))
                End If

                myWorkflow.TriggerType = modCommonAll.enumTriggerType.eNormal
            End If

            ' Records the trigger type that DoReschedule's reset block restores after a one-off
            ' reschedule.
            myWorkflow.TriggerTypeOrg = myWorkflow.TriggerType
        Catch ex As Exception
            LogMessage(">>> ERROR in InitializeEventTimer: " & ex.Message, modCommonAll.LogMessageEnum.eSystemError, True)
        End Try
    End Sub

#End Region

#Region " CleanUp "

    ''' <summary>
    ''' Releases plugin controls and drops references to the program-wide collections, settings
    ''' objects and configuration. The settings objects are disposed last.
    ''' </summary>
    Friend Sub CleanUp()

        Try
            If gPlugins IsNot Nothing Then
                For Each myPlugin As clsPlugin In gPlugins
                    ' Each plugin's control is disposed and its reference cleared before the list
                    ' itself is emptied.
                    If myPlugin.Control IsNot Nothing Then myPlugin.Control.Dispose()
                    myPlugin.Control = Nothing
                Next

                gPlugins.Clear()
                gPlugins = Nothing
            End If
            ' gTriggers is not checked for Nothing, so a second call to CleanUp throws here. The
            ' remaining releases, including every settings Dispose, are then skipped, and only the
            ' error is recorded.
            gTriggers.Clear()
            gTriggers = Nothing
            gConversionTables = Nothing
            gPresetList = Nothing
            gACRlist = Nothing
            gErrorList = Nothing
            gVariables = Nothing
            gVariablesShared = Nothing
            gVarGroups = Nothing
            gMoveFileList = Nothing
            gDeleteFileList = Nothing
            gDatabasePresets = Nothing
            gDatabase = Nothing
            gWorkflows = Nothing
            gPool = Nothing
            gConfiguration = Nothing

            ' These objects are disposed and not set to Nothing. The references stay, pointing at
            ' disposed objects.
            gSettings.Dispose()
            gSettingsRuntime.Dispose()
            gSettingsDB.Dispose()
            gSettingsTriggers.Dispose()
            gSettingsTriggersRuntime.Dispose()
            gSettingsTriggersDB.Dispose()
            gSettingsVariables.Dispose()
            gSettingsVariablesShared.Dispose()
            gSettingsGroups.Dispose()
            gSettingsPresetDatabases.Dispose()
        Catch ex As Exception
            ' The failure is written through LogEvent as an Error entry.
            LogEvent(">>> ERROR_DaemonCleanup: " & ex.Message, EventLogEntryType.Error)
        End Try
    End Sub

#End Region

#Region " CreateTreeList "

    ''' <summary>
    ''' Wraps the starting path in a DirectoryInfo and hands it to ListFiles with the subdirectory
    ''' and trigger flags unchanged.
    ''' </summary>
    Private Sub CreateTreeList(ByVal strDirectory As String, ByVal IncludeSubdir As Boolean, ByVal dirTrigger As Boolean)
        Try
            ' An empty or malformed path makes the DirectoryInfo constructor throw, and the Catch
            ' logs it without calling ListFiles.
            Dim strTopDirectory As New DirectoryInfo(strDirectory)

            ListFiles(strTopDirectory, IncludeSubdir, dirTrigger)
        Catch ex As Exception
            LogMessage(">>> ERROR in CreateTreeList: " & ex.Message, modCommonAll.LogMessageEnum.eError, True)
        End Try
    End Sub

#End Region

End Module
