' Opens the logging and web databases and makes sure the tables they need exist, creating any that
' are missing. Each opener loads a preset through OpenDatabaseC, reads the open connection from
' gDatabase, and checks its SchemaTables snapshot by table name before issuing CREATE TABLE. The
' first failed step jumps to a shared ShowError label, which reports the error and returns False.
' Two helpers test whether a shared variable name resolves and escape regex metacharacters, and
' GetWEBinfo flattens a database preset into one '#'-separated string.
Imports System.Data.SqlClient
Imports System.Security
Imports System.ServiceModel
Imports wcfRemoteControl.clsHistory


Partial Module modManagerCommon


    ''' <summary>
    ''' Tests for existence by touching the entry: the value is read and written back unchanged, so
    ''' nothing changes when the name resolves. Any exception from the lookup or the assignment
    ''' yields False, so a name the collection cannot resolve reports False instead of throwing.
    ''' </summary>
    Friend Function IsSharedUserVar(ByVal VarName As String) As Boolean
        Try
            gVariablesShared.Item(VarName).varValue = gVariablesShared.Item(VarName).varValue
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Puts a backslash before every regex metacharacter in strData so the text can be matched
    ''' literally.
    ''' </summary>
    Private Function ciReplace(ByVal strData As String) As String

        ' The list includes the backslash itself, so a backslash inserted directly would be
        ' escaped again when the loop reaches it. A placeholder made only of characters outside
        ' the list is inserted first and turned into backslashes once the loop ends. For example,
        ' "a.b\c" becomes "a@BS@.b@BS@\c" and then "a\.b\\c".
        Dim charList As String = "-$^?.+*()[]{}<>\"
        For i As Integer = 0 To charList.Length - 1
            strData = strData.Replace(charList.Substring(i, 1), "@BS@" & charList.Substring(i, 1))
        Next
        strData = Replace(strData, "@BS@", "\")

        Return strData

    End Function

    ''' <summary>
    ''' Returns True only when the LOGGING preset opens and both the query log table and WEB_MONITOR
    ''' exist or were just created. Every failure path shows a message box and returns False.
    ''' </summary>
    Friend Function OpenLogDatabase() As Boolean

        ' strError is set before each step that can fail, so the message at ShowError matches the
        ' step that stopped the run. If the preset check fails, control falls through to ShowError
        ' with the preset message.
        Try

            Dim strError As String = ""

            strError = "LOGGING is not a valid Preset Database!"
            If isValidDBpreset("LOGGING") Then

                ' The second argument is False, so OpenDatabaseC is not asked to stay silent here,
                ' unlike OpenWEBDatabase, which passes its bSilent flag.
                OpenDatabaseC(gDatabasePresets.Item("LOGGING"), False)
                If gDatabase.Item("LOGGING").isOpen Then


                    'check whether current instance value matches the saved instance value, and save the current instance value
                    Dim rightString As String = Right(gConfiguration.LogTable, dInstance.Length)
                    ' Adds the instance suffix only when the name does not already end with it, so
                    ' repeated calls do not stack it. With LogTable "log" and dInstance "01",
                    ' Right gives "og", the suffix is added, and the result is "LOG01". On the
                    ' next call Right("LOG01", 2) is "01" and the name is left as it is. When the
                    ' suffix is added, the whole name is upper-cased.
                    If Not rightString = dInstance Then
                        gConfiguration.LogTable = (gConfiguration.LogTable & dInstance).ToUpper
                    End If

                    ' The schema is read once, and both existence loops below use this snapshot. A
                    ' table created by the first block is not in dt when the second loop runs.
                    Dim dt As DataTable = gDatabase.Item("LOGGING").SchemaTables
                    Dim bFound As Boolean = False
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' TABLE_TYPE must contain "TABLE", so a view with the same name does not
                        ' count as present. The schema name is upper-cased, but
                        ' gConfiguration.LogQueryTable is compared as stored, so it matches only
                        ' when that setting is upper case.
                        If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = gConfiguration.LogQueryTable) Then
                            'table already exists
                            bFound = True
                            Exit For
                        End If
                    Next
                    If Not bFound Then
                        ' The table name is joined straight into the SQL text, so it must be a
                        ' valid unquoted identifier for this statement to run.
                        If Not gDatabase.Item("LOGGING").Query("CREATE TABLE " & gConfiguration.LogQueryTable & " ([LogEntry] Int,[fldTimeStamp] Char(25),[fldQuery] varchar(4096))") Then
                            strError = gDatabase.Item("LOGGING").ErrorMessage
                            GoTo ShowError
                        End If

                    End If
                    bFound = False
                    For i As Integer = 0 To dt.Rows.Count - 1
                        If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_MONITOR") Then
                            'table already exists
                            bFound = True
                            Exit For
                        End If
                    Next
                    If Not bFound Then
                        ' colID is an identity column starting at 1 and stepping by 1, so rows
                        ' inserted into WEB_MONITOR get their IDs from the database.
                        If Not gDatabase.Item("LOGGING").Query("CREATE TABLE WEB_MONITOR ([colID] int identity(1,1),[colServer] varchar(20),[colDaemonID] int,[colDaemon] varchar(128),[colWorkflow] varchar(128),[colTimestamp] datetime,[colMessage] varchar(max),[colStatus] int)") Then
                            strError = gDatabase.Item("LOGGING").ErrorMessage
                            GoTo ShowError
                        End If

                    End If

                    Return True
                Else
                    strError = gDatabase.Item("LOGGING").ErrorMessage
                    ' The connection object may leave ErrorMessage empty when opening fails, so a
                    ' generic text is used to keep the dialog from showing a bare prefix.
                    If strError = "" Then strError = "database is not open"
                End If

            End If
ShowError:
            MessageBox.Show("ERROR in OpenLogDatabase: " & strError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        Catch ex As Exception
            MessageBox.Show("ERROR in OpenLogDatabase: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns fifteen preset fields in a fixed order, each followed by '#', so the string always
    ''' ends in '#'. Any code that splits it depends on this order. The three Boolean fields are
    ''' written as "1" or "0", and any exception while reading the preset returns an empty string.
    ''' </summary>
    Friend Function GetWEBinfo(dbWEB As clsDBpreset) As String

        Try
            Dim strItemInfo As String
            strItemInfo = ""

            strItemInfo = strItemInfo & dbWEB.dbConnectionTimeout.ToString & "#"
            strItemInfo = strItemInfo & dbWEB.dbDB & "#"
            strItemInfo = strItemInfo & dbWEB.dbDescription & "#"
            strItemInfo = strItemInfo & dbWEB.dbDriver.ToString & "#"
            strItemInfo = strItemInfo & dbWEB.dbDSN & "#"
            strItemInfo = strItemInfo & dbWEB.dbMDB & "#"
            strItemInfo = strItemInfo & dbWEB.dbName & "#"
            If dbWEB.dbPersistSecurityInfo Then
                strItemInfo += "1#"
            Else
                strItemInfo += "0#"
            End If
            strItemInfo = strItemInfo & dbWEB.dbPWD & "#"
            strItemInfo = strItemInfo & dbWEB.dbQueryTimeout.ToString & "#"
            strItemInfo = strItemInfo & dbWEB.dbServer & "#"
            If dbWEB.dbTrustedConnection Then
                strItemInfo += "1#"
            Else
                strItemInfo += "0#"
            End If
            strItemInfo = strItemInfo & dbWEB.dbType & "#"
            strItemInfo = strItemInfo & dbWEB.dbUID & "#"
            If dbWEB.dbUseLogonIdentity Then
                strItemInfo += "1#"
            Else
                strItemInfo += "0#"
            End If

            Return strItemInfo
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Makes sure the web tracking tables exist on the given preset. Returns True when all ten
    ''' tables are present or were just created. bSilent suppresses the error dialogs and is also
    ''' passed to OpenDatabaseC.
    ''' </summary>
    Friend Function OpenWEBDatabase(ByVal dbTracking As clsDBpreset, ByVal bForceOpen As Boolean, Optional bSilent As Boolean = False) As Boolean

        Try
            Dim strError As String = ""
            Dim strQuery As String = ""

            ' When tracking is switched off and the caller does not force the open, the method
            ' returns False without opening anything or showing a message.
            If gConfiguration.Tracking = False And bForceOpen = False Then Return False

            strError = "WEB is not a valid Preset Database!"
            OpenDatabaseC(dbTracking, bSilent)
            ' The outcome is read from the "WEB" entry of gDatabase, whichever preset was passed
            ' in. If that entry is not open, control reaches ShowError with the preset message set
            ' above.
            If gDatabase.Item("WEB").isOpen Then

                ' As in OpenLogDatabase, one schema snapshot is used for every existence check
                ' below. Table names are compared after upper-casing against literal upper-case
                ' names.
                Dim dt As DataTable = gDatabase.Item("WEB").SchemaTables
                Dim bFound As Boolean = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_GROUPS") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    If Not gDatabase.Item("WEB").Query("CREATE TABLE WEB_GROUPS ([colName] varchar(50),[colDescription] varchar(1024),[colUsers] varchar(MAX))") Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    Else
                        ' A new WEB_GROUPS table gets one seed group. This runs only on the call
                        ' that creates the table, and the insert result is not checked, so a
                        ' failed seed does not stop the method.
                        gDatabase.Item("WEB").Query("INSERT INTO WEB_GROUPS (colName,colDescription) VALUES ('@System Tracking','System Tracking')")
                    End If

                End If
                bFound = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_FLOWS") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    If Not gDatabase.Item("WEB").Query("CREATE TABLE WEB_FLOWS ([colEnabled] int,[colServer] varchar(20),[colName] varchar(200),[colDescription] varchar(1024),[colGroup] varchar(50),[colSteps] int,[colStatus] varchar(50),[colDeleteJobs] int,[colQueueProgress] int)") Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    End If

                End If
                bFound = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_STEPS") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    If Not gDatabase.Item("WEB").Query("CREATE TABLE WEB_STEPS ([colGroup] varchar(50),[colFlow] varchar(200),[colStep] int,[colDescription] varchar(1024),[colServer] varchar(50),[colDaemon] int,[colWorkflow] varchar(200),[colQueueProgress] int,[colQueue] int,[colBusy] int,[colStatus] varchar(50),[colDaemonStatus] int,[colLastFinished] varchar(20))") Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    End If

                End If
                bFound = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_LOG") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    ' WEB_LOG has ten fixed columns, and the loop below adds a timestamp column
                    ' and an info column for each step.
                    strQuery = "CREATE TABLE WEB_LOG ([colID] int,[colTimestamp] datetime,[colServer] varchar(25),[colDaemon] int,[colGroup] varchar(50),[colFlow] varchar(200),[colJobName] varchar(1024),[colStatus] varchar(50),[colProgress] varchar(MAX),[colJobDone] int, "
                    ' Steps 1 to 25 add 50 columns, for 60 columns in all. Each pair ends with ",
                    ' ".
                    For j As Integer = 1 To 25
                        strQuery = strQuery & "[colStep" & j.ToString & "Timestamp] datetime, [colStep" & j.ToString & "Info] varchar(1024), "
                    Next
                    ' Removes the trailing ", " left by the last pair, "[colStep25Info]
                    ' varchar(1024), ", and closes the column list.
                    strQuery = strQuery.Substring(0, strQuery.Length - 2) & ")"
                    If Not gDatabase.Item("WEB").Query(strQuery) Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    End If

                End If

                bFound = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_TRACKING_REPORT") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    strQuery = "CREATE TABLE WEB_TRACKING_REPORT ([colID] int)"
                    If Not gDatabase.Item("WEB").Query(strQuery) Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    End If

                End If

                bFound = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_TRACKING_CONFIG") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    strQuery = "CREATE TABLE WEB_TRACKING_CONFIG ([colServer] varchar(25),[colDaemon] int,[colWorkflow] varchar(200),[colGroup] varchar(50),[colFlow] varchar(200),[colStep] int,[colStepDescription] varchar(200))"
                    If Not gDatabase.Item("WEB").Query(strQuery) Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    End If

                End If

                bFound = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_CONFIG") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    strQuery = "CREATE TABLE WEB_CONFIG ([colID] int,[colServer] varchar(25),[colDaemon] int,[colDaemonDescription] varchar(128),[colWorkflowName] varchar(255),[colWorkflowType] varchar(255),[colCommands] varchar(MAX),[colComments] varchar(MAX),[colHotfolder] varchar(MAX),[colInterval] varchar(25))"
                    If Not gDatabase.Item("WEB").Query(strQuery) Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    End If

                End If


                bFound = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_USERS") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    strQuery = "CREATE TABLE WEB_USERS ([colEnabled] int,[colUsername] varchar(100),[colAllowSearch] int,[colAllowServices] int,[colDaemons] varchar(100),[colControlDaemons] int,[colAllowJobTickets] int,[colTickets] varchar(MAX),[colAllowTracking] int,[colAllowMonitor] int,[colMonitorServers] varchar(MAX),[colMonitorOptions] varchar(10),[colAllowCompost] int,[colAllowPaymentAnalyze] int,[colAllowProcesMonitor] int,[colProcesMonitorServers] varchar(max),[colUseGlobalLayout] int,[colIconSize] int,[colNumIcons] int,[colGroupByCategory] int,[colPaymentAnalyze] varchar(max),[colPaymentAnalyzeCompanies] varchar(max))"
                    If Not gDatabase.Item("WEB").Query(strQuery) Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    End If

                End If

                bFound = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_TICKETS") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    strQuery = "CREATE TABLE WEB_TICKETS ([colEnabled] int,[colName] varchar(50),[colDescription] varchar(128),[colInteractive] int,[colFormData] varchar(MAX))"
                    If Not gDatabase.Item("WEB").Query(strQuery) Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    End If

                End If

                bFound = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_JOBS") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    strQuery = "CREATE TABLE WEB_JOBS ([colID] varchar(10),[colName] varchar(200),[colInteractive] int,[colData] varchar(MAX),[colStatus] varchar(10),[colFeedback] varchar(MAX),[colTimestamp] datetime,[colUsername] varchar(50))"
                    If Not gDatabase.Item("WEB").Query(strQuery) Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    End If

                End If

                bFound = False
                For i As Integer = 0 To dt.Rows.Count - 1
                    If (dt.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") AndAlso dt.Rows(i).Item("TABLE_NAME").ToString.ToUpper = "WEB_JOB_FILES") Then
                        'table already exists
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    strQuery = "CREATE TABLE WEB_JOB_FILES ([colID] varchar(10),[colFileName] varchar(512),[colFileDescription] varchar(512),[colDownloaded] int)"
                    If Not gDatabase.Item("WEB").Query(strQuery) Then
                        strError = gDatabase.Item("WEB").ErrorMessage
                        GoTo ShowError
                    End If
                End If


                ' Reached only when every table block finished without jumping to ShowError.
                Return True
            End If

' MessageHide(True) runs before any dialog, and it also runs in silent mode, so the silent flag
' only controls the message box.
ShowError:
            MessageHide(True)
            If bSilent = False Then MessageBox.Show("ERROR in OpenWEBDatabase: " & strError, "Remote Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        Catch ex As Exception
            ' Unexpected exceptions follow the same hide-then-report path as the checked failures,
            ' so callers always get False rather than an exception.
            MessageHide(True)
            If bSilent = False Then MessageBox.Show("ERROR in OpenWEBDatabase: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

End Module
