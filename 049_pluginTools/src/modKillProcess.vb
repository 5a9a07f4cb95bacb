Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Timers

Module modKillProcess
    Friend gTimer As Integer = 0
    ''' <summary>
    ''' The timer ticks every 1000 ms and raises gTimer, which gives the wait loop in KillProces its
    ''' limit of about 30 seconds.
    ''' </summary>
    Dim WithEvents lTimer As New Timers.Timer(1000)


    '*** Subroutine to kill a given ProcessID or ProcessNAME
    Friend Sub RunKillProcess(ByVal Data() As String, ByVal orgData() As String)

        'Data(0)    OPTIONALID
        'Data(1)    REQUIRED    Process ID or Process Name that needs to be terminated
        'Data(2)    REQUIRED    The max age in minutes before killing process (0=no age restriction)

        Try

            '---check timestamp
            Dim bTimestamp As Boolean = False
            ' Empty or non-numeric text throws and is logged. An age of 0 or less turns the age
            ' check off.
            If Integer.Parse(Data(2)) > 0 Then bTimestamp = True

            '---get processes
            If IsNumeric(Data(1)) = False Then
                '---get process name
                Dim myProcessNames As Process() = Process.GetProcesses()
                For Each myProcessName As Process In myProcessNames
                    ' Data(1) is an unanchored regular expression, so "note" also matches
                    ' "notepad". Every matching process is handled.
                    Try
                        If Regex.IsMatch(myProcessName.ProcessName, Data(1)) Then KillProces(myProcessName.Id, myProcessName.ProcessName, bTimestamp, Integer.Parse(Data(2)))
                    Catch ex As InvalidOperationException
                        ' The process ended after the listing, so its name can no longer be read.
                    End Try
                Next
            Else
                '---get process ID
                Dim myProcessIDs As Process() = Process.GetProcesses()
                For Each myProcessID As Process In myProcessIDs
                    ' The ID is compared as text, so it must equal the ID string exactly.
                    If myProcessID.Id.ToString = Data(1) Then KillProces(myProcessID.Id, myProcessID.ProcessName, bTimestamp, Integer.Parse(Data(2)))
                Next
            End If


        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub


    ''' <summary>
    ''' Makes up to 20 kill attempts, each waiting up to about 30 seconds. The age condition is
    ''' checked again before every attempt.
    ''' </summary>
    Private Sub KillProces(ByVal ProcesID As Integer, ByVal ProcesNAME As String, ByVal bTimestamp As Boolean, ByVal iAge As Integer)

        ' Errors, such as GetProcessById on an ID that is gone or StartTime on a process that
        ' cannot be read, end this sub with an error log entry.
        Try

            'Kill process
            Dim i As Integer = 20
            Dim iProcesAge As Long = 0
            Do While i > 0
                Dim myProces As Process = Process.GetProcessById(ProcesID)
                If Not myProces Is Nothing Then
                    '---process exists
                    iProcesAge = DateDiff(DateInterval.Minute, myProces.StartTime, Now)
                    ' And binds tighter than Or, so this reads: (age check on and old enough) or
                    ' age check off.
                    If bTimestamp And iProcesAge >= iAge Or bTimestamp = False Then
                        LogMessage("-- Attempting to kill process " & ProcesNAME & " (" & ProcesID.ToString & ") ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        Try
                            ' Kill errors are ignored, and the running check below decides the
                            ' outcome.
                            myProces.Kill()
                        Catch ex As Exception
                        End Try

                        '---check if killed
                        gTimer = 0
                        lTimer.Start()
                        Do While ProcesRunning(ProcesID) And gTimer < 30
                            Thread.Sleep(500)
                        Loop
                        lTimer.Stop()
                        If ProcesRunning(ProcesID) = False Then Exit Do
                        i -= 1
                    Else
                        '---process needs to run longer
                        Exit Sub
                    End If
                Else
                    '---process no longer exists
                    LogMessage("Process no longer exists!", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Exit Sub
                End If
                Thread.Sleep(1000)
            Loop
            ' i is above 0 only after Exit Do. After 20 failed attempts nothing is logged.
            If i > 0 Then
                If bTimestamp Then
                    If iProcesAge = 1 Then
                        LogMessage("Killed process " & ProcesNAME & " (" & ProcesID.ToString & "), age is 1 minute", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Else
                        LogMessage("Killed process " & ProcesNAME & " (" & ProcesID.ToString & "), age is " & iProcesAge.ToString & " minutes", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    End If
                Else
                    LogMessage("Killed process " & ProcesNAME & " (" & ProcesID.ToString & ")", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & " while killing process " & ProcesNAME & " (" & ProcesID.ToString & "): " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' GetProcessById throws for an ID that is not running, and the Catch turns that into False. A
    ''' new process that reuses the ID counts as running.
    ''' </summary>
    Private Function ProcesRunning(ByVal ProcesID As Integer) As Boolean

        Try

            'Check if process is still running
            If Not Process.GetProcessById(ProcesID) Is Nothing Then
                ProcesRunning = True
            Else
                ProcesRunning = False
            End If

        Catch ex As Exception
            ProcesRunning = False
        End Try

    End Function

    Private Sub lTimer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles lTimer.Elapsed
        gTimer += 1
    End Sub

End Module
