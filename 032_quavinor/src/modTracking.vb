''' <summary>
''' Tracking: the WEB database (preset "WEB") that the web dashboard reads - groups (WEB_GROUPS),
''' flows (WEB_FLOWS), their steps (WEB_STEPS) and the job log (WEB_LOG). A workflow reports to
''' its TrackingGroup/TrackingFlow/TrackingStep; auto-tracking reports each workflow as a step of
''' the flow "DaemonNN" in the group "@System Tracking".
''' </summary>
Partial Module modCommonDaemons

    Private Const SYSTEM_TRACKING As String = "@System Tracking"

    ''' <summary>
    ''' Percentage done (current of total), rounded to a multiple of significance; 0 without a
    ''' total.
    ''' </summary>
    Friend Function RoundToSignificance(total As Integer, current As Integer, significance As Integer) As Integer
        If total <= 0 OrElse significance <= 0 Then Return 0
        Return CInt(Math.Round(current * 100.0 / total / significance) * significance)
    End Function

    Friend Function OpenTrackingDatabase(bSilent As Boolean, Optional bKeepOpen As Boolean = True) As Boolean
        If Not gInfo.DBO OrElse Not isValidDBpreset("WEB") Then Return False
        If HandleUsed("WEB") AndAlso gDatabase("WEB").isOpen Then Return True
        Return OpenDatabaseCsystem(gDatabasePresets("WEB"), bSilent)
    End Function

    Friend Sub CloseTrackingDB(Optional bForce As Boolean = False)
        dbCloseHandle("WEB", True)
    End Sub

    ''' <summary>
    ''' True when tracking is on and the active workflow names a tracking group and flow. The
    ''' answer is kept in the workflow (-1 unknown, 0 off, 1 on).
    ''' </summary>
    Private Function TrackingEnabled() As Boolean
        If Not gInfo.DBO OrElse Not gConfiguration.Tracking OrElse gActiveWorkflow Is Nothing Then Return False
        If gActiveWorkflow.TrackingEnabled = -1 Then
            gActiveWorkflow.TrackingEnabled = If(gActiveWorkflow.TrackingGroup <> "" AndAlso gActiveWorkflow.TrackingGroup <> "[Disabled]" AndAlso gActiveWorkflow.TrackingFlow <> "", 1, 0)
        End If
        Return gActiveWorkflow.TrackingEnabled = 1
    End Function

    ''' <summary>
    ''' The active workflow's flow and step: status (START, ERROR, END), queue size and progress.
    ''' bStep 1 updates the step, 0 the end of the flow; a total of -1 leaves the queue as it is.
    ''' </summary>
    Private Sub TrackingUpdateFlow(bStep As Integer, total As Integer, current As Integer, strStatus As String)
        If Not OpenTrackingDatabase(True) Then Exit Sub
        Try
            Dim db As clsDatabase = gDatabase("WEB")
            Dim status As String = If(strStatus = "START", "BUSY", If(strStatus = "END", "DONE", strStatus))
            If bStep = 1 Then
                If total >= 0 Then
                    dbExecute(db, "UPDATE WEB_STEPS SET colStatus={0},colBusy=1,colQueue={1},colQueueProgress={2} WHERE colGroup={3} AND colFlow={4} AND colStep={5}",
                              status, total, RoundToSignificance(total, current, 1), gActiveWorkflow.TrackingGroup, gActiveWorkflow.TrackingFlow, CInt(Val(gActiveWorkflow.TrackingStep)))
                Else
                    dbExecute(db, "UPDATE WEB_STEPS SET colStatus={0},colBusy=1 WHERE colGroup={1} AND colFlow={2} AND colStep={3}",
                              status, gActiveWorkflow.TrackingGroup, gActiveWorkflow.TrackingFlow, CInt(Val(gActiveWorkflow.TrackingStep)))
                End If
                dbExecute(db, "UPDATE WEB_FLOWS SET colStatus={0} WHERE colGroup={1} AND colName={2}", status, gActiveWorkflow.TrackingGroup, gActiveWorkflow.TrackingFlow)
            Else
                dbExecute(db, "UPDATE WEB_STEPS SET colStatus={0},colBusy=0,colLastFinished={1} WHERE colGroup={2} AND colFlow={3} AND colStep={4}",
                          status, Now.ToString("yyyy-MM-dd HH:mm:ss"), gActiveWorkflow.TrackingGroup, gActiveWorkflow.TrackingFlow, CInt(Val(gActiveWorkflow.TrackingStep)))
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingUpdateFlow: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' One WEB_LOG line per job (file) of the active workflow: the step's timestamp and info.
    ''' </summary>
    Private Sub TrackingUpdateLog(strMessage As String, strJobName As String, strJobPath As String, strStatus As String)
        If Not OpenTrackingDatabase(True) Then Exit Sub
        WriteTrackingLog(gActiveWorkflow.TrackingGroup, gActiveWorkflow.TrackingFlow, CInt(Val(gActiveWorkflow.TrackingStep)), strStatus, strMessage, IO.Path.Combine(strJobPath, strJobName))
    End Sub

    Private Sub WriteTrackingLog(strGroup As String, strFlow As String, iStep As Integer, strStatus As String, strMessage As String, strJobName As String)
        Try
            Dim db As clsDatabase = gDatabase("WEB")
            Dim stepCol As String = "colStep" & Math.Max(1, Math.Min(25, iStep)).ToString
            If dbSelect(db, "SELECT colID FROM WEB_LOG WHERE colGroup={0} AND colFlow={1} AND colJobName={2}", strGroup, strFlow, strJobName).Rows.Count > 0 Then
                dbExecute(db, "UPDATE WEB_LOG SET colStatus={0},colProgress={1}," & stepCol & "Timestamp={2}," & stepCol & "Info={3},colJobDone={4} WHERE colGroup={5} AND colFlow={6} AND colJobName={7}",
                          strStatus, strMessage, Now, strMessage, If(strStatus.ToUpper = "DONE", 1, 0), strGroup, strFlow, strJobName)
            Else
                Dim id As Integer = 1
                If db.Query("SELECT MAX(colID) AS maxID FROM WEB_LOG") AndAlso db.ReadDataset.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(db.ReadDataset.Tables(0).Rows(0)(0)) Then id = CInt(db.ReadDataset.Tables(0).Rows(0)(0)) + 1
                dbExecute(db, "INSERT INTO WEB_LOG (colID,colTimestamp,colServer,colDaemon,colGroup,colFlow,colJobName,colStatus,colProgress,colJobDone," & stepCol & "Timestamp," & stepCol & "Info) VALUES ({0},{1},{2},{3},{4},{5},{6},{7},{8},{9},{10},{11})",
                          id, Now, My.Computer.Name, CInt(Val(dInstance)), strGroup, strFlow, strJobName, strStatus, strMessage, If(strStatus.ToUpper = "DONE", 1, 0), Now, strMessage)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingUpdateLog: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' The daemon's own WEB_STEPS rows (auto-tracking): one workflow (myWorkflow) or, with Nothing,
    ''' all rows of this daemon get the status; bFinished also stamps colLastFinished.
    ''' </summary>
    Private Sub TrackingUpdateStatusSteps(strBusy As String, iQueue As Integer, strStatus As String, myWorkflow As clsWorkflow, bFinished As Boolean, Optional bKeepOpen As Boolean = False)
        If Not gConfiguration.AutoTracking OrElse Not OpenTrackingDatabase(True) Then Exit Sub
        Try
            Dim db As clsDatabase = gDatabase("WEB")
            Dim flow As String = "Daemon" & dInstance.PadLeft(2, "0"c)
            Dim sql As String = "UPDATE WEB_STEPS SET colStatus={0},colBusy={1}" & If(iQueue >= 0, ",colQueue={7}", "") & If(bFinished, ",colLastFinished={4}", "") & " WHERE colGroup={2} AND colFlow={3} AND colServer={5}"
            If myWorkflow IsNot Nothing Then sql &= " AND colWorkflow={6}"
            dbExecute(db, sql, strStatus, CInt(Val(strBusy)), SYSTEM_TRACKING, flow, Now.ToString("yyyy-MM-dd HH:mm:ss"), My.Computer.Name, If(myWorkflow Is Nothing, "", myWorkflow.Name), iQueue)
        Catch ex As Exception
            LogMessage(">>> ERROR in TrackingUpdateStatusSteps: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If Not bKeepOpen Then CloseTrackingDB()
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure the WEB database holds the dashboard tables (as the manager creates them) and,
    ''' with auto-tracking, this daemon's flow and one step per workflow in "@System Tracking".
    ''' </summary>
    Private Sub CheckUpdateWebDatabase()
        If Not gInfo.DBO OrElse Not isValidDBpreset("WEB") Then Exit Sub
        Try
            If Not OpenTrackingDatabase(False) Then Exit Sub
            Dim db As clsDatabase = gDatabase("WEB")
            Dim tables As DataTable = db.SchemaTables
            Dim missing = Function(name As String) Not tables.Rows.Cast(Of DataRow).Any(Function(r) r("TABLE_TYPE").ToString.Contains("TABLE") AndAlso r("TABLE_NAME").ToString.ToUpper = name)
            Dim logSteps As String = String.Concat(Enumerable.Range(1, 25).Select(Function(j) ", [colStep" & j.ToString & "Timestamp] datetime, [colStep" & j.ToString & "Info] varchar(1024)"))
            Dim create As New Dictionary(Of String, String) From {
                {"WEB_GROUPS", "CREATE TABLE WEB_GROUPS ([colName] varchar(50),[colDescription] varchar(1024),[colUsers] varchar(MAX))"},
                {"WEB_FLOWS", "CREATE TABLE WEB_FLOWS ([colEnabled] int,[colServer] varchar(20),[colName] varchar(200),[colDescription] varchar(1024),[colGroup] varchar(50),[colSteps] int,[colStatus] varchar(50),[colDeleteJobs] int,[colQueueProgress] int)"},
                {"WEB_STEPS", "CREATE TABLE WEB_STEPS ([colGroup] varchar(50),[colFlow] varchar(200),[colStep] int,[colDescription] varchar(1024),[colServer] varchar(50),[colDaemon] int,[colWorkflow] varchar(200),[colQueueProgress] int,[colQueue] int,[colBusy] int,[colStatus] varchar(50),[colDaemonStatus] int,[colLastFinished] varchar(20),[colLastFinishedPurge] datetime)"},
                {"WEB_LOG", "CREATE TABLE WEB_LOG ([colID] int,[colTimestamp] datetime,[colServer] varchar(25),[colDaemon] int,[colGroup] varchar(50),[colFlow] varchar(200),[colJobName] varchar(1024),[colStatus] varchar(50),[colProgress] varchar(MAX),[colJobDone] int" & logSteps & ")"},
                {"WEB_JOBS", "CREATE TABLE WEB_JOBS ([colID] varchar(10),[colName] varchar(200),[colInteractive] int,[colData] varchar(MAX),[colStatus] varchar(10),[colFeedback] varchar(MAX),[colTimestamp] datetime,[colUsername] varchar(50))"}}
            For Each t In create
                If missing(t.Key) AndAlso Not db.Query(t.Value) Then LogMessage(">>> ERROR in CheckUpdateWebDatabase: " & db.ErrorMessage, LogMessageEnum.eSystemError, True)
            Next
            If gConfiguration.AutoTracking Then
                Dim flow As String = "Daemon" & dInstance.PadLeft(2, "0"c)
                If dbSelect(db, "SELECT colName FROM WEB_GROUPS WHERE colName={0}", SYSTEM_TRACKING).Rows.Count = 0 Then
                    dbExecute(db, "INSERT INTO WEB_GROUPS (colName,colDescription) VALUES ({0},{1})", SYSTEM_TRACKING, "System Tracking")
                End If
                dbExecute(db, "DELETE FROM WEB_STEPS WHERE colGroup={0} AND colFlow={1} AND colServer={2}", SYSTEM_TRACKING, flow, My.Computer.Name)
                dbExecute(db, "DELETE FROM WEB_FLOWS WHERE colGroup={0} AND colName={1} AND colServer={2}", SYSTEM_TRACKING, flow, My.Computer.Name)
                dbExecute(db, "INSERT INTO WEB_FLOWS (colEnabled,colServer,colName,colDescription,colGroup,colSteps,colStatus,colDeleteJobs,colQueueProgress) VALUES (1,{0},{1},{2},{3},{4},'BUSY',0,0)",
                          My.Computer.Name, flow, gConfiguration.Title, SYSTEM_TRACKING, gWorkflows.Count)
                Dim stepNo As Integer = 1
                For Each wf As clsWorkflow In gWorkflows
                    dbExecute(db, "INSERT INTO WEB_STEPS (colGroup,colFlow,colStep,colDescription,colServer,colDaemon,colWorkflow,colQueueProgress,colQueue,colBusy,colStatus,colDaemonStatus) VALUES ({0},{1},{2},{3},{4},{5},{6},0,0,0,'IDLE',1)",
                              SYSTEM_TRACKING, flow, stepNo, wf.Name, My.Computer.Name, CInt(Val(dInstance)), wf.Name)
                    stepNo += 1
                Next
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckUpdateWebDatabase: " & ex.Message, LogMessageEnum.eSystemError, True)
        Finally
            CloseTrackingDB()
        End Try
    End Sub

    ''' <summary>
    ''' TRACKING: (1) group, (2) flow, (3) step, (4) status, (5) job name, (6) message - the step's
    ''' status and a job log line.
    ''' </summary>
    Private Sub RunTracking(Data() As String)
        ReDim Preserve Data(6)
        If Not OpenTrackingDatabase(False) Then Exit Sub
        dbExecute(gDatabase("WEB"), "UPDATE WEB_STEPS SET colStatus={0} WHERE colGroup={1} AND colFlow={2} AND colStep={3}", Data(4), Data(1), Data(2), CInt(Val(Data(3))))
        If Data(5) <> "" Then WriteTrackingLog(Data(1), Data(2), CInt(Val(Data(3))), Data(4), Data(6), Data(5))
    End Sub

    ''' <summary>
    ''' TRACKINGADDFLOW (as frmCommandTrackingAddFlow writes it): (1) group, (2) flow, (3) description, (4)
    ''' steps, (5) delete jobs, (6) the steps as "step MASTER_SEP_A description]#[..."; the flow is enabled.
    ''' </summary>
    Private Sub RunTrackingAddFlow(Data() As String)
        ReDim Preserve Data(6)
        If Not OpenTrackingDatabase(False) Then Exit Sub
        Dim db As clsDatabase = gDatabase("WEB")
        dbExecute(db, "DELETE FROM WEB_STEPS WHERE colGroup={0} AND colFlow={1}", Data(1), Data(2))
        dbExecute(db, "DELETE FROM WEB_FLOWS WHERE colGroup={0} AND colName={1}", Data(1), Data(2))
        dbExecute(db, "INSERT INTO WEB_FLOWS (colEnabled,colDeleteJobs,colName,colDescription,colGroup,colSteps,colStatus,colQueueProgress,colServer) VALUES (1,{0},{1},{2},{3},{4},'STOPPED',0,{5})",
                  CInt(Val(Data(5))), Data(2), Data(3), Data(1), CInt(Val(Data(4))), My.Computer.Name)
        For Each item As String In Split(Data(6), "]#[", -1, CompareMethod.Text)
            If item = "" Then Continue For
            Dim parts() As String = Split(item, MASTER_SEP_A, -1, CompareMethod.Text)
            dbExecute(db, "INSERT INTO WEB_STEPS (colGroup,colFlow,colStep,colDescription,colDaemonStatus,colQueueProgress,colBusy,colServer,colWorkflow,colStatus,colDaemon) VALUES ({0},{1},{2},{3},0,0,0,{4},'','STOPPED',0)",
                      Data(1), Data(2), CInt(Val(parts(0))), If(parts.Length > 1, parts(1), ""), My.Computer.Name)
        Next
        LogMessage("Tracking flow [" & Data(1) & "/" & Data(2) & "] added", LogMessageEnum.eNormal, gAutoLog)
    End Sub

    Private Sub RunTrackingDeleteFlow(Data() As String)
        ReDim Preserve Data(2)
        If Not OpenTrackingDatabase(False) Then Exit Sub
        dbExecute(gDatabase("WEB"), "DELETE FROM WEB_STEPS WHERE colGroup={0} AND colFlow={1}", Data(1), Data(2))
        dbExecute(gDatabase("WEB"), "DELETE FROM WEB_FLOWS WHERE colGroup={0} AND colName={1}", Data(1), Data(2))
        LogMessage("Tracking flow [" & Data(1) & "/" & Data(2) & "] deleted", LogMessageEnum.eNormal, gAutoLog)
    End Sub

    ''' <summary>
    ''' TRACKINGADDGROUP: (1) group, (2) description.
    ''' </summary>
    Private Sub RunTrackingAddGroup(Data() As String)
        ReDim Preserve Data(2)
        If Not OpenTrackingDatabase(False) Then Exit Sub
        dbExecute(gDatabase("WEB"), "DELETE FROM WEB_GROUPS WHERE colName={0}", Data(1))
        dbExecute(gDatabase("WEB"), "INSERT INTO WEB_GROUPS (colName,colDescription) VALUES ({0},{1})", Data(1), Data(2))
        LogMessage("Tracking group [" & Data(1) & "] added", LogMessageEnum.eNormal, gAutoLog)
    End Sub

    Private Sub RunTrackingDeleteGroup(Data() As String)
        ReDim Preserve Data(1)
        If Not OpenTrackingDatabase(False) Then Exit Sub
        Dim db As clsDatabase = gDatabase("WEB")
        dbExecute(db, "DELETE FROM WEB_STEPS WHERE colGroup={0}", Data(1))
        dbExecute(db, "DELETE FROM WEB_FLOWS WHERE colGroup={0}", Data(1))
        dbExecute(db, "DELETE FROM WEB_GROUPS WHERE colName={0}", Data(1))
        LogMessage("Tracking group [" & Data(1) & "] deleted", LogMessageEnum.eNormal, gAutoLog)
    End Sub

    ''' <summary>
    ''' TRACKINGUPDATEJOB: (1) group, (2) flow, (3) step, (4) status, (5) message, (6) job name.
    ''' </summary>
    Private Sub RunTrackingUpdateLog(Data() As String)
        ReDim Preserve Data(6)
        If Not OpenTrackingDatabase(False) Then Exit Sub
        WriteTrackingLog(Data(1), Data(2), CInt(Val(Data(3))), Data(4), Data(5), Data(6))
    End Sub

    ''' <summary>
    ''' TRACKINGUPDATESTEP: (1) group, (2) flow, (3) status, (4) progress, (5) step, (6) description,
    ''' (7) queue.
    ''' </summary>
    Private Sub RunTrackingUpdateStep(Data() As String)
        ReDim Preserve Data(7)
        If Not OpenTrackingDatabase(False) Then Exit Sub
        dbExecute(gDatabase("WEB"), "UPDATE WEB_STEPS SET colStatus={0},colQueueProgress={1},colQueue={2}" & If(Data(6) <> "", ",colDescription={6}", "") & " WHERE colGroup={3} AND colFlow={4} AND colStep={5}",
                  Data(3), CInt(Val(Data(4))), CInt(Val(Data(7))), Data(1), Data(2), CInt(Val(Data(5))), Data(6))
    End Sub

    ''' <summary>
    ''' TRACKINGUPDATEFLOW: (1) group, (2) flow, (3) status, (4) progress, (5) description.
    ''' </summary>
    Private Sub RunTrackingUpdateFlow(Data() As String)
        ReDim Preserve Data(5)
        If Not OpenTrackingDatabase(False) Then Exit Sub
        dbExecute(gDatabase("WEB"), "UPDATE WEB_FLOWS SET colStatus={0},colQueueProgress={1}" & If(Data(5) <> "", ",colDescription={4}", "") & " WHERE colGroup={2} AND colName={3}",
                  Data(3), CInt(Val(Data(4))), Data(1), Data(2), Data(5))
    End Sub

End Module
