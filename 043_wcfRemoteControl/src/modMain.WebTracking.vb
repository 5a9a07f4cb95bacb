Imports System.IO

Partial Module modMain

#Region "FUNCTIONS AND SUBROUTINES"
#Region "XML SCHEMA"
  Friend Function SaveSchema(strSchemaFile As String, strSchemaData As String) As String
    Try
      If strSchemaData <> "" Then
        Dim cSchemas As New Collection
        Dim cSchema As clsSchemaEntry
        Dim cColumn As clsColumn
        Dim arrSchemas() As String = Split(strSchemaData, MASTER_SEP_E, -1, CompareMethod.Text)
        Dim arrItems() As String
        For Each strSchema As String In arrSchemas
          If strSchema <> "" Then
            cSchema = New clsSchemaEntry
            cSchema.strName = Split(Split(strSchema, MASTER_SEP_D, -1, CompareMethod.Text)(0), MASTER_SEP_C, -1, CompareMethod.Text)(0)
            cSchema.strFormat = Split(Split(strSchema, MASTER_SEP_D, -1, CompareMethod.Text)(0), MASTER_SEP_C, -1, CompareMethod.Text)(1)
            cSchema.strEncoding = Split(Split(strSchema, MASTER_SEP_D, -1, CompareMethod.Text)(0), MASTER_SEP_C, -1, CompareMethod.Text)(2)
            cSchema.strSeparator = Split(Split(strSchema, MASTER_SEP_D, -1, CompareMethod.Text)(0), MASTER_SEP_C, -1, CompareMethod.Text)(3)
            arrItems = Split(Split(strSchema, MASTER_SEP_D, -1, CompareMethod.Text)(1), MASTER_SEP_F, -1, CompareMethod.Text)
            For Each strItem As String In arrItems
              If strItem <> "" Then
                cColumn = New clsColumn
                cColumn.colName = Split(strItem, MASTER_SEP_B, -1, CompareMethod.Text)(0)
                cColumn.colDataType = Split(strItem, MASTER_SEP_B, -1, CompareMethod.Text)(1)
                cColumn.colDataSize = CInt(Split(strItem, MASTER_SEP_B, -1, CompareMethod.Text)(2))
                cSchema.cColumns.Add(cColumn)
              End If
            Next
            cSchemas.Add(cSchema)
          End If
        Next
        If cSchemas.Count > 0 Then
          If File.Exists(strSchemaFile) Then File.Delete(strSchemaFile)
          Dim iColNr As Int32
          Using swsFile As New StreamWriter(strSchemaFile, False, System.Text.Encoding.Default)
            For Each schItem As clsSchemaEntry In cSchemas
              iColNr = 1
              swsFile.WriteLine("[" & schItem.strName & "]")
              If schItem.strFormat = "Delimited" Then
                swsFile.WriteLine("Format=Delimited(" & schItem.strSeparator & ")")
              Else
                swsFile.WriteLine("Format=" & schItem.strFormat)
              End If
              swsFile.WriteLine("Encoding=" & schItem.strEncoding)
              For Each column As clsColumn In schItem.cColumns
                swsFile.WriteLine("Col" & iColNr.ToString & "=" & column.colName & " " & column.colDataType & " Width " & column.colDataSize.ToString)
                iColNr += 1
              Next
              swsFile.WriteLine()
            Next
            swsFile.Close()
          End Using
        End If
      End If
      Return "1"
    Catch ex As Exception
      LogMessage(">>> ERROR in SaveSchema:" & ex.Message, LogMessageEnum.eError, False)
    End Try
    Return "0"
  End Function

#End Region
  Function GetStatistics(iInstance As Integer) As String
    Dim strStatString As Object, strStat As String = ""
    Try
      Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & iInstance.ToString, False)
        strStatString = regKey.GetValue("StatInfo")
      End Using
      If Not strStatString Is Nothing Then
        strStat = CStr(strStatString)
      End If
    Catch ex As Exception
      LogMessage(">>> ERROR in GetStatistics:" & ex.Message, LogMessageEnum.eError, False)
    End Try
    Return strStat
  End Function

#Region "WEB HELPER FUNCTIONS AND SUBROUTINES"

  ''' <summary>
  ''' Get the PrestTracking database specified by the admin in the WEBadmin page
  ''' </summary>
  ''' <returns>clsDBpreset object, which is the WEB preset database or NOTHING if WEB database is not set</returns>
  Friend Function GetWEBhandle(dbInfo As String) As clsDBpreset
    Try
      Dim clsDBP As New clsDBpreset
      clsDBP.dbConnectionTimeout = Integer.Parse(dbInfo.Split(New Char() {"#"c})(0))
      clsDBP.dbDB = dbInfo.Split(New Char() {"#"c})(1)
      clsDBP.dbDescription = dbInfo.Split(New Char() {"#"c})(2)
      Select Case dbInfo.Split(New Char() {"#"c})(3)
        Case "dbSQLserver" : clsDBP.dbDriver = DatabaseDriver.dbSQLserver
        Case "dbOdbc" : clsDBP.dbDriver = DatabaseDriver.dbOdbc
      End Select
      clsDBP.dbDSN = dbInfo.Split(New Char() {"#"c})(4)
      clsDBP.dbMDB = dbInfo.Split(New Char() {"#"c})(5)
      clsDBP.dbName = dbInfo.Split(New Char() {"#"c})(6)
      clsDBP.dbPersistSecurityInfo = CBool(dbInfo.Split(New Char() {"#"c})(7))
      clsDBP.dbPWD = dbInfo.Split(New Char() {"#"c})(8)
      clsDBP.dbQueryTimeout = Int32.Parse(dbInfo.Split(New Char() {"#"c})(9))
      clsDBP.dbServer = dbInfo.Split(New Char() {"#"c})(10)
      clsDBP.dbTrustedConnection = CBool(dbInfo.Split(New Char() {"#"c})(11))
      clsDBP.dbType = dbInfo.Split(New Char() {"#"c})(12)
      clsDBP.dbUID = dbInfo.Split(New Char() {"#"c})(13)
      clsDBP.dbUseLogonIdentity = CBool(dbInfo.Split(New Char() {"#"c})(14))
      Return clsDBP
    Catch ex As Exception
      LogMessage(">>> ERROR in GetWEBhandle:" & ex.Message, LogMessageEnum.eError, False)
      Return Nothing
    End Try
  End Function

  ''' <summary>
  ''' Load the available tickets from the WEB_TICKETS table and send it back as a string
  ''' </summary>
  ''' <returns>Names of available tickets as a string</returns>
  Friend Function WebLoadTickets(dbInfo As String) As String
    Dim ticket As String = ""
    Dim gWEB As New clsDatabase
    Try
      Dim cDB As clsDBpreset = GetWEBhandle(dbInfo) : If cDB Is Nothing Then Return ""
      gWEB.dbDriver = cDB.dbDriver
      gWEB.strHandle = cDB.dbName
      gWEB.strDescription = cDB.dbDescription
      gWEB.intConnectionTimeout = cDB.dbConnectionTimeout
      gWEB.intQueryTimeout = cDB.dbQueryTimeout
      If Not PresetOpenDatabase(cDB, gWEB) Then Return ""
      Dim q As String = "SELECT colName FROM WEB_TICKETS WHERE colEnabled='1' ORDER BY colName"
      If Not gWEB.Query(q) Then Return ""
      If gWEB.ReadDataset.Tables(0).Rows.Count > 0 Then
        For Each dRow As DataRow In gWEB.ReadDataset.Tables(0).Rows
          ticket &= dRow("colName").ToString & MASTER_SEP_5
        Next

      End If
      Return ticket
    Catch ex As Exception
      LogMessage(">>> ERROR in WebLoadTickets:" & ex.Message, LogMessageEnum.eError, False)
      Return "ERROR: " & ex.Message
    Finally
      Try
        gWEB.Close()
      Catch ex As Exception
      End Try
      gWEB = Nothing
    End Try
  End Function

  Friend Function WebLoadTicketVariables(strTicket As String, dbInfo As String) As String
    Dim sAns As String = ""
    Dim gWEB As New clsDatabase
    Try
      Dim cDB As clsDBpreset = GetWEBhandle(dbInfo) : If cDB Is Nothing Then Return ""
      gWEB.dbDriver = cDB.dbDriver
      gWEB.strHandle = cDB.dbName
      gWEB.strDescription = cDB.dbDescription
      gWEB.intConnectionTimeout = cDB.dbConnectionTimeout
      gWEB.intQueryTimeout = cDB.dbQueryTimeout
      If Not PresetOpenDatabase(cDB, gWEB) Then Return ""
      Dim q As String = "SELECT colFormData,colInteractive FROM WEB_TICKETS WHERE colName='" & Replace(strTicket, "'", "''") & "'"
      If Not gWEB.Query(q) Then Return ""
      If gWEB.ReadDataset.Tables(0).Rows.Count > 0 Then
        sAns &= gWEB.ReadDataset.Tables(0).Rows(0)("colInteractive").ToString & MASTER_SEP_5
        sAns &= gWEB.ReadDataset.Tables(0).Rows(0)("colFormData").ToString
      End If
      Return sAns
    Catch ex As Exception
      LogMessage(">>> ERROR in WebLoadTickets:" & ex.Message, LogMessageEnum.eError, False)
      Return "ERROR: " & ex.Message
    Finally
      Try
        gWEB.Close()
      Catch ex As Exception
      End Try
      gWEB = Nothing
    End Try
  End Function

  Friend Function TestTrackingDatabase(dbInfo As String) As String
    Dim sAns As String = "" : Dim gDB As New clsDatabase
    Dim sQ As String = ""
    Try
      Dim clsDBP As clsDBpreset = GetWEBhandle(dbInfo) : If clsDBP Is Nothing Then Return ""
      gDB.dbDriver = clsDBP.dbDriver : gDB.strHandle = clsDBP.dbName : gDB.strDescription = clsDBP.dbDescription : gDB.intConnectionTimeout = clsDBP.dbConnectionTimeout : gDB.intQueryTimeout = clsDBP.dbQueryTimeout
      If Not PresetOpenDatabase(clsDBP, gDB) Then Return ""
      Dim dt As DataTable = gDB.SchemaTables
      Dim bFound As Boolean = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_GROUPS" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_GROUPS (colName varchar(50), colDescription varchar(1024), colUsers varchar(MAX))"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If
      bFound = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_FLOWS" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_FLOWS (colEnabled int, colName varchar(50), colDescription varchar(1024), colGroup varchar(50), colSteps int, colStatus varchar(50), colDeleteJobs int, colQueueProgress int)"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If
      bFound = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_STEPS" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_STEPS (colGroup varchar(50), colFlow varchar(50), colStep int, " _
          & "colDescription varchar(1024), colServer varchar(50), colDaemon int, colWorkflow varchar(50), " _
          & "colQueueProgress int, colQueue int, colBusy int, colStatus varchar(50), colDaemonStatus int)"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If
      bFound = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_LOG" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_LOG (colID int, colTimestamp datetime, colServer varchar(25), " _
          & "colDaemon int, colGroup varchar(50), colFlow varchar(50), colJobName varchar(1024), " _
          & "colStatus varchar(50), colProgress varchar(MAX), colJobDone int, "
        For i As Integer = 1 To 25
          sQ &= "colStep" & i.ToString & "Timestamp datetime, colStep" & i.ToString & "Info varchar(1024), "
        Next
        sQ = sQ.Substring(0, sQ.Length - 2) & ")"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If
      bFound = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_TRACKING_REPORT" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_TRACKING_REPORT ([colID] int)"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If
      bFound = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_TRACKING_CONFIG" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_TRACKING_CONFIG ([colServer] varchar(25),[colDaemon] int,[colWorkflow] varchar(255),[colGroup] varchar(50),[colFlow] varchar(50),[colStep] int,[colStepDescription] varchar(50))"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If

      bFound = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_CONFIG" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_CONFIG (colID int, colServer varchar(25), colDaemon int, colDaemonDescription varchar(128), colWorkflowName varchar(255), colWorkflowType varchar(255), colCommands varchar(MAX), colComments varchar(MAX), colHotfolder varchar(MAX), colInterval varchar(25))"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If

      bFound = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_USERS" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_USERS (colEnabled int, colUsername varchar(25), colAllowSearch int, colAllowServices int, colDaemons varchar(100), colControlDaemons int, colAllowJobTickets int, colTickets varchar(MAX), colAllowTracking int)"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If

      bFound = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_TICKETS" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_TICKETS (colEnabled int, colName varchar(25), colDescription varchar(128), colInteractive int, colFormData varchar(MAX))"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If

      bFound = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_JOBS" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_JOBS (colID varchar(10), colName varchar(25), colInteractive int, colData varchar(MAX), colStatus varchar(10), colFeedback varchar(255),colTimestamp datetime, colUsername varchar(50))"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If

      bFound = False
      For i As Integer = 0 To dt.Rows.Count - 1
        If dt.Rows(i)("TABLE_TYPE").ToString.Contains("TABLE") Then
          If dt.Rows(i)("TABLE_NAME").ToString.ToUpper = "WEB_JOB_FILES" Then bFound = True : Exit For
        End If
      Next
      If Not bFound Then
        sQ = "CREATE TABLE WEB_JOB_FILES (colID varchar(10), colFileName varchar(128), colFileDescription varchar(512),colDownloaded int)"
        If Not gDB.Query(sQ) Then
          sAns = gDB.ErrorMessage
          Try : gDB.Close() : Catch : End Try : gDB = Nothing
          Return sAns
        End If
      End If

      Return "OK"

    Catch ex As Exception
      sAns = ex.Message
      LogMessage(">>> ERROR in TestWEBDatabase:" & ex.Message, LogMessageEnum.eError, False)
    Finally
      Try : gDB.Close() : Catch : End Try
    End Try
    Return sAns
  End Function

  Friend Function RecreateTrackingTables(dbInfo As String) As String

    Dim sAns As String = "" : Dim gDB As New clsDatabase
    Try
      Dim clsDBP As clsDBpreset = GetWEBhandle(dbInfo)
      If Not clsDBP Is Nothing Then
        gDB.dbDriver = clsDBP.dbDriver : gDB.strHandle = clsDBP.dbName : gDB.strDescription = clsDBP.dbDescription : gDB.intConnectionTimeout = clsDBP.dbConnectionTimeout : gDB.intQueryTimeout = clsDBP.dbQueryTimeout
        If PresetOpenDatabase(clsDBP, gDB) Then
          gDB.Query("DROP TABLE WEB_CONFIG")
          gDB.Query("DROP TABLE WEB_GROUPS")
          gDB.Query("DROP TABLE WEB_FLOWS")
          gDB.Query("DROP TABLE WEB_STEPS")
          gDB.Query("DROP TABLE WEB_LOG")
          gDB.Query("DROP TABLE WEB_USERS")
          gDB.Query("DROP TABLE WEB_TICKETS")
          gDB.Query("DROP TABLE WEB_JOBS")
          gDB.Query("DROP TABLE WEB_JOB_FILES")
          gDB.Query("DROP TABLE WEB_TRACKING_REPORT")
          gDB.Query("DROP TABLE WEB_TRACKING_CONFIG")
          gDB.Close()
          sAns = TestTrackingDatabase(dbInfo)
        End If
      Else
        sAns = "WEB is not a valid Preset Database!"
      End If
    Catch ex As Exception
      LogMessage(">>> ERROR in RecreateWEBTables:" & ex.Message, LogMessageEnum.eError, False)
      sAns = ex.Message
    End Try
    Try : gDB.Close() : Catch : End Try : gDB = Nothing
    Return sAns

  End Function
  Friend Function TrackingGroupAdd(strGroup As String, strDescription As String, dbInfo As String) As String

    Dim sAns As String = "" : Dim gDB As New clsDatabase
    Try
      Dim clsDBP As clsDBpreset = GetWEBhandle(dbInfo)
      If Not clsDBP Is Nothing Then
        gDB.dbDriver = clsDBP.dbDriver : gDB.strHandle = clsDBP.dbName : gDB.strDescription = clsDBP.dbDescription : gDB.intConnectionTimeout = clsDBP.dbConnectionTimeout : gDB.intQueryTimeout = clsDBP.dbQueryTimeout
        If PresetOpenDatabase(clsDBP, gDB) Then
          If gDB.Query("INSERT INTO WEB_GROUPS (colName,colDescription) VALUES ('" & DR(strGroup) & "','" & DR(strDescription) & "')") Then
            sAns = "OK"
          Else
            sAns = gDB.ErrorMessage
          End If
        End If
      Else
        sAns = "WEB is not a valid Preset Database!"
      End If
    Catch ex As Exception
      LogMessage(">>> ERROR in TrackingGroupAdd:" & ex.Message, LogMessageEnum.eError, False)
      sAns = ex.Message
    End Try
    Try : gDB.Close() : Catch : End Try : gDB = Nothing
    Return sAns

  End Function

#End Region

#End Region
End Module
