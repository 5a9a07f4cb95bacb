' Works out when each workflow in gWorkflows may next run. InitializeEventTimers reads each
' workflow's interval text and sets its trigger type and first EventTimer. It also turns calendar
' data embedded in RunDays into MonthCalendar controls on the form held in calForm, and stores
' each control's number in CalendarIndex. IsValidRunDay later checks the active workflow against
' that calendar, its RunDays weekday mask and its RunTime hour mask, so calendars are only found
' after InitializeEventTimers has run. SetSpecialTimer picks the next fixed slot from hour, minute
' and weekday masks, and both it and IsValidRunDay rely on GetWeekday's Monday-based day number.
Imports System.Data.SqlClient
Imports System.DirectoryServices
Imports System.Globalization
Imports System.ServiceProcess
Imports System.Windows.Forms
Imports nsoftware.IPWorks

Partial Module modCommonDaemons

#Region "Public declarations"

#End Region

#Region "Private declarations"

#End Region

    ''' <summary>
    ''' Existence check: any exception from the lookup, such as an unknown key, is read as an
    ''' invalid trigger name.
    ''' </summary>
    Private Function isValidTrigger(ByVal strTrigger As String) As Boolean
        Try
            Dim sTriggerName As String
            sTriggerName = gTriggers.Item(strTrigger).Name
            isValidTrigger = True
        Catch ex As Exception
            isValidTrigger = False
        End Try
    End Function

    Private Function IsValidRunDay() As Boolean
        Try
            Dim dLookfor As Date
            If gActiveWorkflow.CalendarIndex > 0 Then
                For Each ctrlControl As Control In calForm.Controls
                    If TypeOf (ctrlControl) Is Pabo.Calendar.MonthCalendar And ctrlControl.Name = "cal" & gActiveWorkflow.CalendarIndex.ToString Then
                        Date.TryParseExact(Format(Now(), "dd-MM-yyyy") & " 00:00", "dd-MM-yyyy HH:mm", Globalization.CultureInfo.InvariantCulture, DateTimeStyles.None, dLookfor) 'initialize
                        ' An empty result means today has no DateItem. With CalendarRUN True the
                        ' workflow runs only on listed dates, so it returns False here. With
                        ' CalendarRUN False listed dates are excluded, so an unlisted today falls
                        ' through to the weekday and hour checks.
                        If CType(ctrlControl, Pabo.Calendar.MonthCalendar).GetDateInfo(dLookfor).Length = 0 Then
                            'not in a calendar
                            If Not gActiveWorkflow.CalendarRUN Then
                                Continue For
                            Else
                                Return False
                            End If
                        Else
                            'found in calendar!
                            If Not gActiveWorkflow.CalendarRUN Then
                                Return False
                            End If
                        End If
                    End If
                Next
            End If

            'return true if weekday/time fits
            If gActiveWorkflow.RunDays.Substring(Integer.Parse(GetWeekday(Date.Now)) - 1, 1) <> "1" Then
                Return False
            End If
            ' RunTime holds one flag per hour, indexed by the 24-hour clock hour; at 14:05 index
            ' 14 is read.
            If gActiveWorkflow.RunTime.Substring(Integer.Parse(Date.Now.ToString("HH")), 1) <> "1" Then
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Any failure, including an index beyond a too-short mask, makes the day invalid.
            LogMessage(">>> ERROR in IsValidRunday: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each workflow has its own Try, so one exception stops setup of that workflow only.
    ''' </summary>
    Private Sub InitializeEventTimers(Optional ByVal bReInit As Boolean = False)
        Try
            Dim i As Integer = 1
            Dim thisWorkflow As clsWorkflow
            ' Recreated on every call, so a re-initialization drops earlier calendars and
            ' numbering restarts at cal1.
            calForm = New Form
            For Each thisWorkflow In gWorkflows
              Try
                'CALENDAR support
                If thisWorkflow.RunDays.Contains(MASTER_SEP_7) Then
                    ' Field 1 is the CalendarRUN flag and field 3 a "#"-separated list of entries
                    ' "start:pattern:end", with dates in dd-MM-yyyy.
                    Dim aCalendarItems() As String = Split(thisWorkflow.RunDays, MASTER_SEP_7, -1, CompareMethod.Text)
                    thisWorkflow.CalendarRUN = CType(aCalendarItems(1), Boolean)
                    Dim dLookfor As Date
                    Dim bCalendarOk As Boolean = False
                    If aCalendarItems(3).Contains("#") Then
                        thisWorkflow.Calendar = New Pabo.Calendar.MonthCalendar
                        Dim aCalendarDateitems() As String = aCalendarItems(3).Split(CChar("#"))
                        For Each calendarDateItem As String In aCalendarDateitems
                            If calendarDateItem <> "" Then
                                Dim vars() As String = calendarDateItem.Split(CChar(":"))

                                ' A failed parse leaves dLookfor at Date.MinValue, which is then
                                ' stored as the item's date or range.
                                Date.TryParseExact(vars(0), "dd-MM-yyyy", Globalization.CultureInfo.InvariantCulture, DateTimeStyles.None, dLookfor)
                                Dim diDate As New Pabo.Calendar.DateItem()
                                diDate.Date = dLookfor
                                Date.TryParseExact(vars(2), "dd-MM-yyyy", Globalization.CultureInfo.InvariantCulture, DateTimeStyles.None, dLookfor)
                                diDate.Range = dLookfor
                                ' Pattern text other than these three leaves the DateItem's
                                ' default pattern.
                                Select Case vars(1)
                                    Case "None" : diDate.Pattern = Pabo.Calendar.mcDayInfoRecurrence.None
                                    Case "Weekly" : diDate.Pattern = Pabo.Calendar.mcDayInfoRecurrence.Weekly
                                    Case "Monthly" : diDate.Pattern = Pabo.Calendar.mcDayInfoRecurrence.Monthly
                                End Select
                                thisWorkflow.Calendar.Dates.Add(diDate)
                                bCalendarOk = True
                            End If
                        Next
                        ' i advances only when a calendar with at least one entry is added. This
                        ' keeps the names cal1, cal2 and so on matching the CalendarIndex that
                        ' IsValidRunDay searches for. Workflows without calendar data keep their
                        ' CalendarIndex unchanged.
                        If bCalendarOk Then
                            thisWorkflow.Calendar.Name = "cal" & i.ToString
                            thisWorkflow.Calendar.Visible = True
                            calForm.Controls.Add(thisWorkflow.Calendar)
                            thisWorkflow.CalendarIndex = i
                            i += 1
                        End If
                    End If
                End If
                '
                thisWorkflow.EventTimer = Now
                thisWorkflow.Interval = CommandInterpreter(thisWorkflow.IntervalOrg)
                'set EventTimers
                thisWorkflow.Runnable = True
                ' The exact "*ON-...*" checks must come before the date branches, because those
                ' names also contain "-" and would otherwise be passed to CDate.
                If thisWorkflow.Interval.Contains(":") Or thisWorkflow.Interval.Contains("-") Or thisWorkflow.Interval.Contains("*ON") Or thisWorkflow.Interval = "*FIXED*" Then
                    If thisWorkflow.Interval = "*ON-STARTUP*" Then
                        thisWorkflow.TriggerType = enumTriggerType.eStartup
                        thisWorkflow.EventTimer = Now
                        ' On re-initialization a startup workflow is made not runnable, so it does
                        ' not fire a second time.
                        If bReInit Then thisWorkflow.Runnable = False
                    ElseIf thisWorkflow.Interval = "*ON-SHUTDOWN*" Then
                        thisWorkflow.TriggerType = enumTriggerType.eShutdown
                        ' Shutdown workflows are disabled for normal scheduling, and their
                        ' original setting is kept in EnabledOrg.
                        thisWorkflow.EnabledOrg = thisWorkflow.Enabled
                        thisWorkflow.Enabled = enumEnabled.eDisabled
                    ElseIf thisWorkflow.Interval = "*FIXED*" Then
                        thisWorkflow.EventTimer = SetSpecialTimer(thisWorkflow.Fixed, thisWorkflow.RunTime, thisWorkflow.RunDays)
                        thisWorkflow.TriggerType = enumTriggerType.eFixed
                        thisWorkflow.LastRun = ""
                    ElseIf thisWorkflow.Interval.Contains(":") And thisWorkflow.Interval.Contains("-") Then
                        'day-month-year HH:mm
                        thisWorkflow.EventTimer = CDate(thisWorkflow.Interval)
                        'ensure the workflow does not start running immediately after initialization when EventTimer is in the past
                        If DateDiff(DateInterval.Second, Date.Now, thisWorkflow.EventTimer) < 0 Then thisWorkflow.Runnable = False

                        thisWorkflow.LastRun = ""
                        thisWorkflow.TriggerType = enumTriggerType.eDateTime
                    ElseIf thisWorkflow.Interval.Contains("-") Then
                        'day-month-year
                        thisWorkflow.EventTimer = CDate(thisWorkflow.Interval & " " & Date.Now.ToString("HH:mm"))
                        If DateDiff(DateInterval.Second, Date.Now, thisWorkflow.EventTimer) < 0 Then thisWorkflow.Runnable = False

                        thisWorkflow.LastRun = ""
                        thisWorkflow.TriggerType = enumTriggerType.eDate
                    ElseIf thisWorkflow.Interval.Contains(":") Then
                        'HH:mm
                        thisWorkflow.EventTimer = CDate(Date.Now.ToString("dd-MMM-yyyy") & " " & thisWorkflow.Interval)
                        If DateDiff(DateInterval.Second, Date.Now, thisWorkflow.EventTimer) < 0 Then
                            thisWorkflow.EventTimer = DateAdd(DateInterval.Day, 1, CDate(Date.Now.ToString("dd-MMM-yyyy") & " " & thisWorkflow.Interval))
                        End If
                        thisWorkflow.LastRun = ""
                        thisWorkflow.TriggerType = enumTriggerType.eTime
                    End If
                ElseIf thisWorkflow.Interval.Contains(".") Then
                    ' The workflow keeps EventTimer = Now and whatever TriggerType it already had.
                    LogMessage(">>> ERROR in InitializeEventTimers: worklow [" & thisWorkflow.Name & "] has an invalid 'Interval' setting: " & thisWorkflow.Interval, LogMessageEnum.eSystemError, True)
                Else
                    thisWorkflow.EventTimer = Now
                    thisWorkflow.TriggerType = enumTriggerType.eNormal
                End If
                thisWorkflow.TriggerTypeOrg = thisWorkflow.TriggerType
              Catch exWorkflow As Exception
                ' Fields already set above for this workflow keep their values when a later step,
                ' such as CDate on malformed text, throws.
                LogMessage(">>> ERROR in InitializeEventTimers: worklow [" & thisWorkflow.Name & "]: " & exWorkflow.Message, LogMessageEnum.eSystemError, True)
              End Try
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in InitializeEventTimers: " & ex.Message, LogMessageEnum.eSystemError, True)
        End Try
    End Sub

    Private Function SetSpecialTimer(ByVal strFixed As String, ByVal strValidHours As String, ByVal strValidDays As String) As Date
        Try
            Dim i, j As Integer
            Dim timeDS As New DataSet
            Dim validDate As Date
            Dim timeDT As New DataTable("fixed")
            timeDT.Columns.Add("colDate", Type.GetType("System.DateTime"))
            timeDS.Tables.Add(timeDT)
            ' Each hour flagged in strValidHours is crossed with each minute slot flagged in
            ' strFixed, using aRunHours(i) and aRunMinutes(j) as the clock values.
            For i = 0 To strValidHours.Length - 1
                If strValidHours.Substring(i, 1) = "1" Then
                    For j = 0 To strFixed.Length - 1
                        If strFixed.Substring(j, 1) = "1" Then
                            Dim index As Integer = 0
                            ' Eight candidates per slot, today through today plus seven days, so
                            ' every weekday still appears at least once after today's slot has
                            ' passed.
                            Do
                                Dim timeDR As DataRow = timeDT.NewRow
                                ' The date is formatted and re-parsed with the current culture, so
                                ' only the day part of the DateAdd result is kept before the slot
                                ' time is appended.
                                timeDR("colDate") = CDate(CDate(DateAdd(DateInterval.Day, CDbl(index), Now).ToString("dd-MMM-yyyy") & " " & aRunHours(i) & ":" & aRunMinutes(j)))
                                timeDT.Rows.Add(timeDR)
                                index += 1
                            Loop While index <= 7
                        End If
                    Next
                End If
            Next
            ' The ascending sort makes the first future candidate on an allowed weekday the
            ' earliest one. For example, if today's slot has passed and tomorrow's weekday flag is
            ' "0", the day after is chosen.
            For Each rTmp As DataRow In timeDS.Tables(0).Select("", "colDate asc")
                If DateDiff(DateInterval.Second, Now, CDate(rTmp.Item("colDate"))) > 0 Then
                    If strValidDays.Substring(Integer.Parse(GetWeekday(CDate(rTmp.Item("colDate")))) - 1, 1) = "1" Then
                        validDate = CDate(rTmp.Item("colDate"))
                        timeDT.Dispose()
                        timeDS.Dispose()
                        Return validDate
                    End If
                End If
            Next
            timeDT.Dispose()
            timeDS.Dispose()
            LogMessage(">>> ERROR in SetSpecialTimer: could not determine valid scheduling date/time!", LogMessageEnum.eSystemError, True)
            ' Reached when no candidate qualifies, for example when a mask has no "1"; returning
            ' Now schedules the workflow immediately.
            Return Now()
        Catch ex As Exception
            LogMessage(">>> ERROR in SetSpecialTimer: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return Now()
        End Try
    End Function

    Private Function GetWeekday(ByVal lDate As DateTime) As String
        Try
            ' Monday-based numbering "1" to "7" equals the RunDays index plus one.
            Select Case lDate.DayOfWeek
                Case DayOfWeek.Monday : Return "1"
                Case DayOfWeek.Tuesday : Return "2"
                Case DayOfWeek.Wednesday : Return "3"
                Case DayOfWeek.Thursday : Return "4"
                Case DayOfWeek.Friday : Return "5"
                Case DayOfWeek.Saturday : Return "6"
                Case DayOfWeek.Sunday : Return "7"
                ' A "0" would make callers compute index -1, so their Substring throws and they
                ' take their error path.
                Case Else : Return "0"
            End Select
        Catch ex As Exception
            LogMessage(">>> ERROR in GetWeekday: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return "0"
        End Try
    End Function

End Module
