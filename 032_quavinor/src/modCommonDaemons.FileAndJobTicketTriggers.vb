' Decides whether the active workflow should fire by checking its hotfolder and the extra triggers
' held in gActiveWorkflow.Triggers, and can also run a column query against a database preset.
' Trigger_FILE resolves the scan directory, validates it, refreshes the input and reject filters
' and lets GetFileList collect candidates, succeeding only when files are listed.
' CheckExtraTriggers dispatches each configured trigger by name to the job ticket, condition,
' workflow or external check and reports whether any fired. Trigger_FILE_QUERY clones a preset
' under a temporary name, queries it, joins one column's values and then unregisters the clone.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net.Mail
Imports System.Web
Imports quavinor.modDatabaseObjects
Imports quavinor.modDatasets
Imports quavinor.modEncryption
Imports quavinor.modFtp
Imports quavinor.modSFtp
Imports MySql.Data.MySqlClient
Imports nsoftware.IPWorks
Imports Oracle.DataAccess.Client

Partial Module modCommonDaemons

    ' CROSS DAEMON VARIABLES

#Region "Trigger"


    ''' <summary>
    ''' Returns the values of strColumn from every result row, each followed by ";", so rows "a" and
    ''' "b" give "a;b;". It returns ";" when database objects are off, the handle is invalid or any
    ''' step throws.
    ''' </summary>
    Private Function Trigger_FILE_QUERY(ByVal strHandle As String, ByVal strQuery As String, ByVal strColumn As String) As String
        Dim DBPreset As New clsDBpreset
        DBPreset.dbName = "__TRIGGER__"

        Try
            Dim Data() As String = Nothing
            Dim strTemp As String = ""

            ' All three arguments are expanded through CommandInterpreter, so the handle, query
            ' and column name may contain variables.
            strHandle = CommandInterpreter(strHandle)
            strQuery = CommandInterpreter(strQuery)
            strColumn = CommandInterpreter(strColumn)

            If gInfo.DBO = False Then
                Return ";"
            End If

            If isValidDBpreset(strHandle) = False Then
                LogMessage(">>> ERROR in Trigger_FILE_QUERY: invalid handle", LogMessageEnum.eError, True)
                Return ";"
            End If

            ' OpenDatabase takes its arguments positionally: Data(1) names the preset to open and
            ' Data(20) is cleared.
            ReDim Preserve Data(20)

            Data(1) = DBPreset.dbName
            Data(20) = ""
            ' Each connection setting is copied field by field from the named preset, so the clone
            ' connects the same way but keeps its own name, "__TRIGGER__".
            DBPreset.dbConnectionTimeout = CType(gDatabasePresets(strHandle), clsDBpreset).dbConnectionTimeout
            DBPreset.dbDB = CType(gDatabasePresets(strHandle), clsDBpreset).dbDB
            DBPreset.dbDBOrg = CType(gDatabasePresets(strHandle), clsDBpreset).dbDBOrg
            DBPreset.dbDriver = CType(gDatabasePresets(strHandle), clsDBpreset).dbDriver
            DBPreset.dbDSN = CType(gDatabasePresets(strHandle), clsDBpreset).dbDSN
            DBPreset.dbDSNOrg = CType(gDatabasePresets(strHandle), clsDBpreset).dbDSNOrg
            DBPreset.dbMDB = CType(gDatabasePresets(strHandle), clsDBpreset).dbMDB
            DBPreset.dbMDBOrg = CType(gDatabasePresets(strHandle), clsDBpreset).dbMDBOrg
            DBPreset.dbPersistSecurityInfo = CType(gDatabasePresets(strHandle), clsDBpreset).dbPersistSecurityInfo
            DBPreset.dbPWD = CType(gDatabasePresets(strHandle), clsDBpreset).dbPWD
            DBPreset.dbPWDOrg = CType(gDatabasePresets(strHandle), clsDBpreset).dbPWDOrg
            DBPreset.dbQueryTimeout = CType(gDatabasePresets(strHandle), clsDBpreset).dbQueryTimeout
            DBPreset.dbServer = CType(gDatabasePresets(strHandle), clsDBpreset).dbServer
            DBPreset.dbServerOrg = CType(gDatabasePresets(strHandle), clsDBpreset).dbServerOrg
            DBPreset.dbTrustedConnection = CType(gDatabasePresets(strHandle), clsDBpreset).dbTrustedConnection
            DBPreset.dbType = CType(gDatabasePresets(strHandle), clsDBpreset).dbType
            DBPreset.dbUID = CType(gDatabasePresets(strHandle), clsDBpreset).dbUID
            DBPreset.dbUIDOrg = CType(gDatabasePresets(strHandle), clsDBpreset).dbUIDOrg
            DBPreset.dbUseLogonIdentity = CType(gDatabasePresets(strHandle), clsDBpreset).dbUseLogonIdentity
            DBPreset.isShared = CType(gDatabasePresets(strHandle), clsDBpreset).isShared
            DBPreset.isUsed = CType(gDatabasePresets(strHandle), clsDBpreset).isUsed

            ' The clone is registered in gDatabasePresets so that OpenDatabase, QueryDatabase and
            ' the cleanup in Finally can find it by name.
            gDatabasePresets.Add(DBPreset, DBPreset.dbName)

            Call OpenDatabase(DBPreset, Data, True)

            ' ReDim without Preserve discards the open arguments; slot 1 names the connection and
            ' slot 2 holds the query with ";" appended.
            ReDim Data(11)
            Data(1) = DBPreset.dbName
            Data(2) = strQuery & ";"
            Data(3) = "0"
            Data(4) = ""
            Data(5) = ""
            Data(6) = "0"
            Data(7) = "0"
            Data(8) = ""
            Data(9) = ""
            Data(10) = "0"
            Data(11) = "0"

            QueryDatabase(Data, True)

            ' Rows are read from rsTable1 of the clone's gDatabase entry; a column name not in the
            ' result throws and ends in the ";" return.
            For Each row As DataRow In gDatabase(DBPreset.dbName).rsTable1.Rows

                strTemp &= row(strColumn).ToString & ";"

            Next

            Return strTemp

        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_FILE_QUERY: " & ex.Message, modCommonAll.LogMessageEnum.eSystemError, True)
        Finally
            ' Cleanup runs on every exit, including the successful Return, and closes and
            ' unregisters the clone so the fixed name is free for the next call; when the handle
            ' was invalid the clone was never added and this is skipped.
            If modDatabaseObjects.isValidDBpreset(DBPreset.dbName) = True Then
                dbCloseHandle(DBPreset.dbName, True)
                gDatabasePresets.Remove(DBPreset.dbName)
            End If
        End Try

        Return ";"
    End Function

    ''' <summary>
    ''' Succeeds only when the interpreted scan directory exists and GetFileList leaves at least one
    ''' file in the active workflow; any exception gives False.
    ''' </summary>
    Private Function Trigger_FILE(Optional ByVal bSilent As Boolean = False) As Boolean
        Try
            ' Hotfolder?
            gHotFolder = CommandInterpreter(gActiveWorkflow.ScanDirectory)
            If gHotFolder <> "" Then
                ' Strips one trailing backslash unless the path is a drive root, so "D:\in\"
                ' becomes "D:\in" while "D:\" stays unchanged.
                If (gHotFolder.Substring(gHotFolder.Length - 1, 1) = "" & "\" And gHotFolder.Substring(gHotFolder.Length - 2, 2) <> ":\") Then   ' ...cut off last backslash only if it is not root...
                    gHotFolder = gHotFolder.Substring(0, gHotFolder.Length - 1)
                End If

                UpdateStatistics(True, "Hotfolder: " & gHotFolder, False)

                If gHotFolder = "" Then
                    LogMessage("ERROR: Hotfolder variable is empty!", LogMessageEnum.eError, True)
                    ExecuteTriggerError("Trigger.Internal.Hotfolder")
                    Return False
                End If

                ' A missing folder is logged and raises the "Trigger.Internal.Hotfolder" error
                ' trigger before returning False.
                If DirectoryExists(gHotFolder) = False Then
                    LogMessage("ERROR: Hotfolder [" & gHotFolder & "] does not exist!", LogMessageEnum.eError, True)
                    ExecuteTriggerError("Trigger.Internal.Hotfolder")
                    Return False
                End If

                ' The filters are rebuilt from their originals on every call, with each [CRLF]
                ' marker turned into a space, so GetFileList sees current variable values.
                gActiveWorkflow.InputFilter = CommandInterpreter(gActiveWorkflow.InputFilterOrg.Replace("[CRLF]", " "))
                gActiveWorkflow.RejectFilter = CommandInterpreter(gActiveWorkflow.RejectFilterOrg.Replace("[CRLF]", " "))

                ' Get file list
                Call GetFileList()
                ' An empty file list returns False without any log entry.
                If gActiveWorkflow.FileListCount = 0 Then Return False
                If bSilent = False Then
                    If gConfiguration.VerboseLogging = True Then
                        LogMessage("[Trigger.Internal.Hotfolder] " & gHotFolder, LogMessageEnum.eNormal, gAutoLog)
                    End If
                End If
                Return True
            Else
                ' The log shows the raw ScanDirectoryOrg, since its interpreted value came out
                ' empty.
                LogMessage(">>> ERROR_Trigger.Internal.Hotfolder: empty hotfolder (" & gActiveWorkflow.Trigger.ToString & ":" & gActiveWorkflow.ScanDirectoryOrg & ")", LogMessageEnum.eError, True)
                Return False
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_FILE: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True at the first enabled trigger whose name is not empty and is not EventLog,
    ''' Syslog, Process or S3 Hotfolder; unlike CheckExtraTriggers, a "Hotfolder" entry counts here.
    ''' On an exception the function falls through and returns False.
    ''' </summary>
    Private Function HasExtraTriggers() As Boolean
        ' TRUE = has extra trigger(s)
        ' FALSE = has no extra triggers

        Try
            If gActiveWorkflow.Triggers IsNot Nothing Then
                For Each poTrigger As TriggerType In gActiveWorkflow.Triggers
                    If poTrigger.Trigger <> "" Then
                        If poTrigger.Trigger <> "EventLog" And poTrigger.Trigger <> "Syslog" And poTrigger.Trigger <> "Process" And poTrigger.Trigger <> "S3 Hotfolder" Then
                            If poTrigger.Enabled = 1 Then
                                Return True
                            End If
                        End If
                    End If
                Next
            End If
            Return False
        Catch ex As Exception
            LogMessage(">>> ERROR in HasExtraTriggers: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Function

    ''' <summary>
    ''' Every trigger in the list is evaluated, with no early exit, so each enabled check runs even
    ''' after an earlier one has fired; the result is True if any returned True, and False on an
    ''' exception.
    ''' </summary>
    Private Function CheckExtraTriggers(Optional ByVal bSilent As Boolean = False) As Boolean
        Try
            Dim bReturn As Boolean = False

            ' has extra trigger(s)?
            If gActiveWorkflow.Triggers IsNot Nothing Then
                For Each poTrigger As TriggerType In gActiveWorkflow.Triggers
                    Select Case poTrigger.Trigger
                        Case "JobTicket"
                            ' JobTicket, OnCondition and Workflow run only when Enabled, like
                            ' the Case Else branch. The interpreted split goes
                            ' first, and the raw split is passed too for the database query text.
                            If poTrigger.Enabled = 1 AndAlso Trigger_JOBTICKET(Split(CommandInterpreter(poTrigger.Data), MASTER_SEP_5, -1, CompareMethod.Text), Split(poTrigger.Data, MASTER_SEP_5, -1, CompareMethod.Text)) = True Then bReturn = True
                        Case "OnCondition"
                            If poTrigger.Enabled = 1 AndAlso Trigger_ONCONDITION_trigger(Split(CommandInterpreter(poTrigger.Data), MASTER_SEP_5, -1, CompareMethod.Text)) = True Then bReturn = True
                        Case "Workflow"
                            If poTrigger.Enabled = 1 AndAlso Trigger_WORKFLOW(Split(CommandInterpreter(poTrigger.Data), MASTER_SEP_5, -1, CompareMethod.Text)) = True Then bReturn = True
                        ' These entries are never evaluated here, whether enabled or not.
                        Case Is = "", "Hotfolder", "EventLog", "Syslog", "Process", "S3 Hotfolder"
                            'Do Nothing, is not an external trigger
                        Case Else
                            If poTrigger.Enabled = 1 Then
                                Select Case poTrigger.Trigger
                                    Case "AwsGlacier"
                                        ' For AwsGlacier and FTP Hotfolder entries,
                                        ' gActiveWorkflow.Trigger is set before Trigger_EXTERNAL
                                        ' runs, so when several are enabled the last one processed
                                        ' decides the workflow's trigger type.
                                        If gTriggers(poTrigger.Trigger).Control.GlacierType = "InventoryRetrieval" Then
                                            gActiveWorkflow.Trigger = enumTrigger.eAmazonGlacierInventory
                                        Else
                                            gActiveWorkflow.Trigger = enumTrigger.eAmazonGlacierArchive
                                        End If
                                    Case "FTP Hotfolder"
                                        gActiveWorkflow.Trigger = enumTrigger.eFTP
                                End Select
                                If Trigger_EXTERNAL(poTrigger.Data) = True Then bReturn = True
                            End If
                    End Select
                Next
            End If
            Return bReturn
        Catch ex As Exception
            LogMessage(">>> ERROR in CheckExtraTriggers: " & ex.Message, modCommonAll.LogMessageEnum.eError, True)
        End Try
    End Function

    ''' <summary>
    ''' Data holds the fields after CommandInterpreter and orgData holds the same fields
    ''' uninterpreted. Data(3) is read first, so data with fewer than four fields throws and returns
    ''' False.
    ''' </summary>
    Friend Function Trigger_JOBTICKET(ByVal Data() As String, ByVal orgData() As String) As Boolean
        Try
            UpdateStatistics(True, "JobTicket: " & Data(3) & ", " & Data(0), False)
            ' database
            If Data(3) = "DATABASE" Then        '/ "database-TicketHandle-Query;Column;ColumnData;<TRUE/FALSE>"
                ' The query is taken from orgData(4), the raw field, so its variables reach
                ' GetTicketVariableDatabase unexpanded.
                Return GetTicketVariableDatabase(Data(0), orgData(4))
            ElseIf Data(5) = "TICKET" Then      '/ "ticket-TicketHandle-Variable;ColumnData;TickeHandle2;<TRUE/FALSE>"
                ' In this form the trigger fires as soon as the ticket file named in Data(0)
                ' exists.
                Return FileExists(Data(0))
            Else                                '/ ticket-TicketHandle-Variable;ColumnData
                ' Fires when the variable Data(1) read from ticket Data(0) equals Data(2) exactly;
                ' for example, Status read as "Done" against an expected "Done" returns True.
                If GetTicketVariable(Data(0), Data(1), False) = Data(2) Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> [Trigger JobTicket] ERROR: " & ex.Message, LogMessageEnum.eError, True)
            Return False
        End Try
    End Function

#End Region

End Module
