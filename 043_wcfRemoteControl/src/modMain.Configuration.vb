' Reads the shared configuration and other ini-style files into module-wide collections, and turns
' database presets, pools and text-database schemas into live state or delimited strings.
' LoadConfiguration fills gPresetList, gDatabasePresets and gCredentials from the shared ini,
' decrypting it first when it is encrypted. SetupCredentials then walks gCredentials, so it
' depends on LoadConfiguration having run. TestDatabase resolves a preset through
' GetPresetDatabase and reports each test step as a record. CheckLoadPooling reconciles gPools
' against the [POOLS] lines of a given file. GetSchemaEntries and LoadSchema flatten
' schema.ini-style files into strings joined with the MASTER_SEP_* separators.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Partial Module modMain
#Region "Shared database functions"
    ''' <summary>
    ''' Test a prest database from the list of defined databases
    ''' </summary>
    ''' <param name="strSessionID">SessionID</param>
    ''' <param name="strDBinfo">Database preset</param>
    Friend Function TestDatabase(strSessionID As String, strDBinfo As String, isTextDB As String) As String
        ' The result is a list of records, each ended by MASTER_SEP_4 and holding a status ("1"
        ' passed, "0" failed), MASTER_SEP_7, a message, MASTER_SEP_7, and then either the step
        ' duration or the driver's error message. It stays empty when GetPresetDatabase returns
        ' Nothing.
        Dim strReturn As String = ""
        'Create objects
        Dim objPreset As New clsDBpreset
        Dim objDatabase As New clsDatabase
        Try
            objPreset = GetPresetDatabase(strDBinfo)
            If objPreset IsNot Nothing Then
                objDatabase.dbDriver = objPreset.dbDriver
                ' The test connection takes the preset's driver and timeouts but always uses this
                ' fixed handle.
                objDatabase.strHandle = "___TEST___"
                objDatabase.intConnectionTimeout = objPreset.dbConnectionTimeout
                objDatabase.intQueryTimeout = objPreset.dbQueryTimeout
                ' The connect step always writes the first record. On a failed connect the Case
                ' Else branch returns at once, so no query records follow.
                Select Case PresetOpenDatabase(objPreset, objDatabase)
                    Case True
                        strReturn = "1" & MASTER_SEP_7 & "Connecting database: passed!" & MASTER_SEP_7 & GetDuration(objDatabase.LastDuration) & MASTER_SEP_4

                        'Only test queries for text databases
                        If isTextDB = "0" Then
                            'Create and delete a table in the database
                            objDatabase.Query("DROP TABLE CONTESTTMPTEMP")
                            ' The DROP just above clears any table left by an earlier run, and its
                            ' result is ignored, so a missing table is not reported as a failure.
                            ' The query steps run only when isTextDB is "0"; for any other value
                            ' only the connect record is returned.
                            Select Case objDatabase.Query("CREATE TABLE CONTESTTMPTEMP (col1 int, col2 char(25))")
                                Case True
                                    strReturn = strReturn & "1" & MASTER_SEP_7 & "CREATE TABLE test: passed!" & MASTER_SEP_7 & GetDuration(objDatabase.LastDuration) & MASTER_SEP_4
                                    ' INSERT and the cleanup DROP run only after CREATE succeeds
                                    ' and are reported independently, so a failed INSERT still
                                    ' attempts the DROP.
                                    Select Case objDatabase.Query("INSERT INTO CONTESTTMPTEMP (col1,col2) VALUES ('1','data')")
                                        Case True
                                            strReturn = strReturn & "1" & MASTER_SEP_7 & "INSERT test: passed!" & MASTER_SEP_7 & GetDuration(objDatabase.LastDuration) & MASTER_SEP_4
                                        Case Else
                                            strReturn = strReturn & "0" & MASTER_SEP_7 & "INSERT test: failed!" & MASTER_SEP_7 & objDatabase.ErrorMessage & MASTER_SEP_4
                                    End Select
                                    Select Case objDatabase.Query("DROP TABLE CONTESTTMPTEMP")
                                        Case True
                                            strReturn = strReturn & "1" & MASTER_SEP_7 & "DROP TABLE test: passed!" & MASTER_SEP_7 & GetDuration(objDatabase.LastDuration) & MASTER_SEP_4
                                        Case Else
                                            strReturn = strReturn & "0" & MASTER_SEP_7 & "DROP TABLE test: failed!" & MASTER_SEP_7 & objDatabase.ErrorMessage & MASTER_SEP_4
                                    End Select
                                Case Else
                                    strReturn = strReturn & "0" & MASTER_SEP_7 & "CREATE TABLE test: failed!" & MASTER_SEP_7 & objDatabase.ErrorMessage & MASTER_SEP_4
                            End Select
                        End If
                        ' Close errors are swallowed so that they cannot replace the records
                        ' already built.
                        Try
                            objDatabase.Close()
                        Catch ex As Exception

                        End Try

                    ' The early Return here skips the final Return, and strReturn holds just this
                    ' one failure record.
                    Case Else
                        strReturn = "0" & MASTER_SEP_7 & "Connecting database: failed!" & MASTER_SEP_7 & objDatabase.ErrorMessage & MASTER_SEP_4
                        Try
                            objDatabase.Close()
                        Catch ex As Exception

                        Finally
                            objPreset = Nothing
                            objDatabase = Nothing
                        End Try
                        Return strReturn
                End Select
            End If
        Catch ex As Exception
            ' An exception is only logged; the caller receives whatever records were appended
            ' before it.
            LogMessage(">>> ERROR in TestDatabase:" & ex.Message, LogMessageEnum.eError, False)
        End Try
        Return strReturn
    End Function
    ''' <summary>
    ''' Formats a millisecond count for the result records: 0 or any negative value gives "&lt;1
    ''' ms", and 15 gives "15 ms".
    ''' </summary>
    Private Function GetDuration(iDuration As Integer) As String
        If iDuration < 1 Then
            Return "<1 ms"
        Else
            Return iDuration.ToString & " ms"
        End If
    End Function
#End Region

#Region "Shared configuration functions"
    ''' <summary>
    ''' Names of the presets accepted by LoadConfiguration, in file order. gDatabasePresets holds
    ''' the matching clsDBpreset objects keyed by the same name.
    ''' </summary>
    Private gPresetList As Collection
    ''' <summary>
    ''' Holds the credentials kept by LoadConfiguration and read by SetupCredentials. It is Nothing
    ''' until LoadConfiguration has read an existing file.
    ''' </summary>
    Friend gCredentials As Collection
    ''' <summary>
    ''' Returns True after a successful parse and also when the shared ini does not exist; in that
    ''' case the three collections keep their previous contents. Any exception, for example a
    ''' malformed number or a duplicate preset name, is logged and gives False, leaving the
    ''' collections partly filled.
    ''' </summary>
    Friend Function LoadConfiguration() As Boolean
        Try
            If File.Exists(Application.StartupPath & "\Config\" & gInfo.SharedIni) Then
                Dim strIniContent() As String
                Dim strSection As String = "", strVariable As String = "", strValue As String = ""

                '---Load configuration
                gPresetList = New Collection
                gDatabasePresets = New Collection
                gCredentials = New Collection
                ' isEncrypted decides whether the text goes through newDecrypt with the machine ID
                ' before splitting. Either way it is split on vbNewLine (CR+LF), so a file with
                ' bare line feeds arrives as a single line.
                If isEncrypted(Application.StartupPath & "\Config\" & gInfo.SharedIni) Then
                    Using objReader As New StreamReader(Application.StartupPath & "\Config\" & gInfo.SharedIni, System.Text.Encoding.Default)
                        With objReader
                            strIniContent = Split(newDecrypt(.ReadToEnd(), GetMachineID()), vbNewLine, -1, CompareMethod.Text)
                            .Close()
                        End With
                    End Using
                Else
                    Using objReader As New StreamReader(Application.StartupPath & "\Config\" & gInfo.SharedIni, System.Text.Encoding.Default)
                        With objReader
                            strIniContent = Split(.ReadToEnd(), vbNewLine, -1, CompareMethod.Text)
                            .Close()
                        End With
                    End Using
                End If
                For Each strLine As String In strIniContent
                    ' A line starting with "[" opens a section. The brackets are stripped only
                    ' when the line also ends with "]"; otherwise the whole line becomes the
                    ' section name. Section names are compared exactly as written below, while
                    ' variable names are uppercased.
                    If Regex.IsMatch(strLine, "^\[") Then
                        strSection = Regex.Replace(strLine, "^\[(.+)\]$", "$1")
                    Else
                        ' Lines before the first section are skipped, and so are comment lines
                        ' starting with an apostrophe, a semicolon or a space.
                        If strSection = "" Then Continue For
                        If Regex.IsMatch(strLine, "^'|^;|^ ") Then Continue For
                        ' The key is everything before the first "=", so values may contain "=":
                        ' for "DATABASE=a=b" the key is DATABASE and the value is a=b. A line
                        ' without "=" does not match, so key and value both become the whole line
                        ' and fall through every Case.
                        strVariable = Regex.Replace(strLine, "^([^=]+)=(.*)", "$1").ToUpper()
                        strValue = Regex.Replace(strLine, "^([^=]+)=(.*)", "$2")
                        Select Case strSection
                            Case "CONFIGURATION"
                                Select Case strVariable
                                    Case "CREDENTIAL"
                                        ' The two appended separators add empty trailing fields,
                                        ' which read as "" when absent. A credential is kept only
                                        ' when the seventh and eighth fields (indexes 6 and 7) are
                                        ' both "1"; index 5 is not read.
                                        Dim strParts() As String = Split(strValue & MASTER_SEP_2 & MASTER_SEP_2, MASTER_SEP_2, -1, CompareMethod.Text)
                                        Dim objTemp As New clsCredential
                                        objTemp.colUNCpath = strParts(0)
                                        objTemp.colDriveLetter = strParts(1)
                                        objTemp.colUsername = strParts(2)
                                        objTemp.colPassword = strParts(3)
                                        objTemp.colDescription = strParts(4)
                                        If strParts(6) = "1" And strParts(7) = "1" Then gCredentials.Add(objTemp)
                                    Case "PAIRING"
                                        'ignore
                                    Case "PAIREDDAEMONS"
                                        'ignore
                                    Case "PAIREDHASHINGTABLE"
                                        ' The paired tables are stored as raw strings, while
                                        ' PAIRING and PAIREDDAEMONS lines are read but discarded.
                                        pHashingTable = strValue
                                    Case "PAIREDPARTNERTABLE"
                                        pPartnerTable = strValue
                                End Select
                            Case "DATABASES"
                                Select Case strVariable
                                    Case "DATABASE"
                                        Dim strParts As String() = Split(strValue, MASTER_SEP_6, -1, CompareMethod.Text)
                                        ' A preset needs at least 14 MASTER_SEP_6 fields and one
                                        ' of the names WEB, REMOTECONTROL or PAIRING. Any other
                                        ' DATABASE line is dropped without a log entry.
                                        If strParts.Length > 13 Then
                                            If strParts(0) = "WEB" Or strParts(0) = "REMOTECONTROL" Or strParts(0) = "PAIRING" Then
                                                Dim objTemp As New clsDBpreset
                                                objTemp.dbName = strParts(0)
                                                ' A driver name outside this list leaves dbDriver as
                                                ' this code does not set it.
                                                Select Case strParts(1)
                                                    Case "ODBC" : objTemp.dbDriver = DatabaseDriver.dbOdbc
                                                    Case "OLEDB" : objTemp.dbDriver = DatabaseDriver.dbOLEDB
                                                    Case "SQLSERVER" : objTemp.dbDriver = DatabaseDriver.dbSQLserver
                                                    Case "ORACLE" : objTemp.dbDriver = DatabaseDriver.dbOracle
                                                    Case "ORACLEODP" : objTemp.dbDriver = DatabaseDriver.dbOracleOLEDB
                                                    Case "MSORACLE" : objTemp.dbDriver = DatabaseDriver.dbOracleMS
                                                    Case "MYSQL" : objTemp.dbDriver = DatabaseDriver.dbMYSQL
                                                    Case "TEXT" : objTemp.dbDriver = DatabaseDriver.dbText
                                                    Case "XML" : objTemp.dbDriver = DatabaseDriver.dbXML
                                                End Select
                                                objTemp.dbMDB = strParts(2)
                                                objTemp.dbDSN = strParts(3)
                                                objTemp.dbUID = strParts(4)
                                                objTemp.dbPWD = strParts(5)
                                                objTemp.dbDB = strParts(6)
                                                ' CInt and CBool throw on text that is not a number
                                                ' or a boolean, and the Catch below then ends the
                                                ' whole load with False.
                                                objTemp.dbConnectionTimeout = CInt(strParts(7))
                                                objTemp.dbQueryTimeout = CInt(strParts(8))
                                                objTemp.dbDescription = strParts(9)
                                                objTemp.dbServer = strParts(10)
                                                objTemp.dbUseLogonIdentity = CBool(strParts(11))
                                                objTemp.dbPersistSecurityInfo = CBool(strParts(12))
                                                objTemp.dbTrustedConnection = CBool(strParts(13))
                                                ' The Collection key is the preset name, so a second
                                                ' preset with the same name throws and ends the load
                                                ' with False. gPresetList receives a name only after
                                                ' its preset was added.
                                                gDatabasePresets.Add(objTemp, objTemp.dbName)
                                                gPresetList.Add(objTemp.dbName)
                                            End If
                                        End If
                                End Select
                        End Select
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            LogMessage(">>> ERROR in LoadConfiguration:" & ex.Message, LogMessageEnum.eError, False)
        End Try
        Return False
    End Function
#End Region

#Region "Shared credential functions"
    ''' <summary>
    ''' gCredentials must already be filled by LoadConfiguration; otherwise the For Each fails and
    ''' the error is only logged. Every credential is passed to CreateCredential, and the drive
    ''' letter "None" changes only the log text. An exception stops the loop, so credentials after a
    ''' failing one are not set up.
    ''' </summary>
    Friend Sub SetupCredentials()
        Try
            For Each objCred As clsCredential In gCredentials
                If objCred.colDriveLetter = "None" Then
                    LogMessage("-> Setup credential: " & objCred.colUNCpath & " [" & objCred.colUsername & "] (" & objCred.colDescription & ")", LogMessageEnum.eNormal, False)
                Else
                    LogMessage("-> Map network drive: " & objCred.colUNCpath & " [" & objCred.colDriveLetter & "]" & "[" & objCred.colUsername & "] (" & objCred.colDescription & ")", LogMessageEnum.eNormal, False)
                End If
                CreateCredential(objCred.colUNCpath, objCred.colDriveLetter, objCred.colUsername, objCred.colPassword)
            Next
        Catch ex As Exception
            LogMessage(">>> ERROR in SetupCredentials: " & ex.Message, LogMessageEnum.eError, False)
        End Try
    End Sub
#End Region

#Region "Shared server pooling functions"
    ''' <summary>
    ''' Get a copy of the pool object
    ''' </summary>
    ''' <param name="inifile">Ini file to read</param>
    Friend Sub CheckLoadPooling(inifile As String)
        ' The decrypted content is written to a temporary file so it can be read line by line.
        ' Finally deletes that file both on success and on error.
        Dim tempFile As String = Path.GetTempFileName
        Try
            'Load pooling settings early because Pro is depended on them
            Dim newPools As New Collection()
            ' If the file does not exist, newPools stays empty and the removal loop below drops
            ' every pool from gPools.
            If File.Exists(inifile) Then
                File.WriteAllText(tempFile, GetDecrypted(inifile), System.Text.Encoding.Default)
                Dim strLine As String
                Using objReader As New StreamReader(tempFile, System.Text.Encoding.Default)
                    While Not objReader.EndOfStream
                        strLine = objReader.ReadLine()
                        ' Once a line starting with "[POOLS]" is seen, the inner loop reads to the
                        ' end of the file, so POOL lines in any later section are also taken.
                        If strLine.StartsWith("[POOLS]") Then
                            While Not objReader.EndOfStream
                                strLine = objReader.ReadLine()
                                ' The greedy (.+) makes the key everything up to the last "=", so
                                ' a value that contains "=" does not register as POOL. A line
                                ' without "=" is returned unchanged by both replacements.
                                If Regex.Replace(strLine, "(.+)=(.*)", "$1").ToUpper() = "POOL" Then
                                    If Regex.Replace(strLine, "(.+)=(.*)", "$2") <> "" Then
                                        Dim strParts As String() = Split(Regex.Replace(strLine, "(.+)=(.*)", "$2"), MASTER_SEP_6, -1, CompareMethod.Text)
                                        ' ReDim Preserve fixes the array at seven entries, padding
                                        ' short lines with Nothing and cutting longer ones; only
                                        ' fields 0, 1 and 6 are used. Nothing compares equal to ""
                                        ' in VB, so a missing seventh field makes varInitialized
                                        ' False without calling CBool.
                                        ReDim Preserve strParts(6)
                                        Dim objPool As New clsPool
                                        objPool.varName = strParts(0)
                                        objPool.varDaemons = strParts(1)
                                        objPool.varInitialized = strParts(6) <> "" AndAlso CBool(strParts(6))
                                        newPools.Add(objPool)
                                    End If
                                End If
                            End While
                        End If
                    End While
                End Using
            End If

            'Remove missing pools
            Dim intTemp As Boolean = False
            ' Removing from the 1-based Collection shifts the later indexes, so after each removal
            ' the scan restarts from index 1. Example: gPools A, B, C with newPools A, C removes B
            ' at index 2, then rescans, finds nothing and exits.
            While intTemp = False
                intTemp = True
                For intLoop As Integer = 1 To gPools.Count
                    Dim poolFound As Boolean = False
                    For Each objPool As clsPool In newPools
                        If objPool.varName = DirectCast(gPools(intLoop), clsPool).varName Then
                            poolFound = True
                            Exit For
                        End If
                    Next
                    If poolFound = False Then
                        LogMessage("-> removed pool [" & DirectCast(gPools(intLoop), clsPool).varName & "] from list", LogMessageEnum.eNormal, False)
                        gPools.Remove(intLoop)
                        intTemp = False
                        Exit For
                    End If
                Next
            End While

            'Add new pools
            For Each objPool As clsPool In newPools
                ' A pool already listed under the same name counts as existing.
                If poolExists(objPool.varName) = False Then
                    ' Each new pool is copied into a fresh clsPool, so gPools and newPools do not
                    ' share objects.
                    Dim objTemp As New clsPool
                    objTemp.varName = objPool.varName
                    objTemp.varDaemons = objPool.varDaemons
                    objTemp.varInitialized = objPool.varInitialized
                    gPools.Add(objTemp)
                    LogMessage("-> added pool [" & objPool.varName & "] to list", LogMessageEnum.eNormal, False)
                Else
                    ' A listed pool that is not yet initialized takes the reloaded settings.
                    For Each objTemp As clsPool In gPools
                        If objTemp.varName = objPool.varName AndAlso Not objTemp.varInitialized Then
                            objTemp.varDaemons = objPool.varDaemons
                            objTemp.varInitialized = objPool.varInitialized
                        End If
                    Next
                End If
            Next
            ' This method sets gPoolingEnabled to True when any pool remains and never resets it
            ' to False.
            If gPools.Count > 0 Then gPoolingEnabled = True
        Catch ex As Exception
            LogMessage(">>> Error in LoadPooling: " & ex.Message, LogMessageEnum.eError, False)
        Finally
            If File.Exists(tempFile) Then File.Delete(tempFile)
        End Try
    End Sub
    ''' <summary>
    ''' Linear search of gPools by name. CheckLoadPooling uses it to choose between adding a pool
    ''' and updating an existing one.
    ''' </summary>
    Private Function poolExists(strPoolName As String) As Boolean
        For Each objPool As clsPool In gPools
            If objPool.varName = strPoolName Then Return True
        Next
        Return False
    End Function
#End Region

#Region "Shared schema functions"
    ''' <summary>
    ''' Returns the section names of strDirectory\schema.ini, each followed by MASTER_SEP_7, with
    ''' the ".txt" before the closing bracket removed regardless of case: "[Orders.TXT]" gives
    ''' "Orders". A missing file or an error yields an empty string.
    ''' </summary>
    Friend Function GetSchemaEntries(strDirectory As String) As String
        GetSchemaEntries = ""
        Try
            'Load schema inifile
            If File.Exists(strDirectory & "\schema.ini") Then
                Using objReader As New StreamReader(strDirectory & "\schema.ini", System.Text.Encoding.Default)
                    Dim strLine As String
                    While Not objReader.EndOfStream
                        strLine = objReader.ReadLine()
                        If Regex.IsMatch(strLine, "^\[(.*)\]") Then
                            If Regex.IsMatch(strLine, "\.txt", RegexOptions.IgnoreCase) Then
                                GetSchemaEntries = GetSchemaEntries & Regex.Replace(strLine, "^\[(.*)\.txt\]", "$1", RegexOptions.IgnoreCase) & MASTER_SEP_7
                            Else
                                ' A header without ".txt" keeps its full name, minus the brackets.
                                GetSchemaEntries = GetSchemaEntries & Regex.Replace(strLine, "^\[(.*)\]", "$1") & MASTER_SEP_7
                            End If
                        End If
                    End While
                    objReader.Close()
                End Using
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetSchemaEntries:" & ex.Message, LogMessageEnum.eError, False)
        End Try
    End Function
    ''' <summary>
    ''' The result has two parts separated by MASTER_SEP_4. The first part is every section name
    ''' followed by MASTER_SEP_7. The second gives, for each section, its name, format, encoding and
    ''' separator joined by MASTER_SEP_C and closed by MASTER_SEP_D, then one name/type/size triple
    ''' per column (MASTER_SEP_B between the values, MASTER_SEP_F after each), and a closing
    ''' MASTER_SEP_E. A missing file or a parse error gives an empty string.
    ''' </summary>
    Friend Function LoadSchema(strSchemaFile As String) As String
        LoadSchema = ""
        Try
            If File.Exists(strSchemaFile) Then
                Dim strNames As String = ""
                Dim iCollection As New Collection
                Dim objSchemaEntry As clsSchemaEntry
                Using objReader As New StreamReader(strSchemaFile, System.Text.Encoding.Default)
                    Dim strLine As String
                    Dim strVariable As String
                    Dim strValue As String
                    While Not objReader.EndOfStream
                        strLine = objReader.ReadLine()
                        If Regex.IsMatch(strLine, "^\[(.*)\]") Then
                            objSchemaEntry = New clsSchemaEntry
                            If Regex.IsMatch(strLine, "\.txt", RegexOptions.IgnoreCase) Then
                                objSchemaEntry.strName = Regex.Replace(strLine, "^\[(.*)\.txt\]", "$1", RegexOptions.IgnoreCase)
                            Else
                                objSchemaEntry.strName = Regex.Replace(strLine, "^\[(.*)\]", "$1")
                            End If
                            ' Both the name list and the detailed part use the name returned by
                            ' CheckFixSchemaName.
                            objSchemaEntry.strName = CheckFixSchemaName(objSchemaEntry.strName)
                            strNames = strNames & objSchemaEntry.strName & MASTER_SEP_7
                            While Not objReader.EndOfStream
                                ' Peeking for "[" stops before the next header is consumed,
                                ' leaving it for the outer loop to start a new entry; Peek returns
                                ' -1 at end of stream. An empty line also ends the entry, and the
                                ' outer loop then skips any key lines after it up to the next
                                ' header.
                                If objReader.Peek() = AscW("["c) Then Exit While
                                strLine = objReader.ReadLine()
                                If strLine = "" Or Regex.IsMatch(strLine, "^\[") Then Exit While
                                ' The greedy pattern splits at the last "=", and both sides are
                                ' trimmed.
                                strVariable = Regex.Replace(strLine, "(.*)=(.*)", "$1").Trim
                                strValue = Regex.Replace(strLine, "(.*)=(.*)", "$2").Trim
                                Select Case strVariable.ToUpper()
                                    Case "COLNAMEHEADER"
                                        'nothing
                                    Case "ENCODING"
                                        objSchemaEntry.strEncoding = strValue
                                    Case "FORMAT"
                                        objSchemaEntry.strFormat = strValue
                                        'Delimited (xxxx) -> Delimited
                                        If Left(objSchemaEntry.strFormat, 9).ToUpper = "DELIMITED" Then
                                            objSchemaEntry.strSeparator = Regex.Replace(strValue, ".*\((.*)\)", "$1")
                                            objSchemaEntry.strFormat = "Delimited"
                                        End If
                                    Case Else
                                        ' Any other key starting with COL describes a column.
                                        ' COLNAMEHEADER never reaches here because it has its own
                                        ' Case.
                                        If Left(strVariable, 3).ToUpper = "COL" Then
                                            Dim objColumn As New clsColumn
                                            objColumn.colName = strValue.Split(" "c)(0)
                                            ' Example: "Col1=Id INTEGER Width 10" gives name Id,
                                            ' type Integer (first letter upper, the rest lower)
                                            ' and size 10 from the fourth space-separated token.
                                            ' With fewer than four tokens the size is 1. Tokens
                                            ' are split on single spaces, so doubled spaces shift
                                            ' the positions.
                                            objColumn.colDataType = strValue.Split(" "c)(1).Substring(0, 1).ToUpper & strValue.Split(" "c)(1).Substring(1, strValue.Split(" "c)(1).Length - 1).ToLower
                                            If strValue.Split(" "c).Length >= 4 Then
                                                objColumn.colDataSize = CInt(strValue.Split(" "c)(3))
                                            Else
                                                objColumn.colDataSize = 1
                                            End If
                                            objSchemaEntry.cColumns.Add(objColumn)
                                        End If
                                End Select
                            End While
                            ' An entry is collected even when it has no columns, and it then
                            ' contributes only its header fields and MASTER_SEP_E.
                            iCollection.Add(objSchemaEntry)
                        End If
                    End While
                    objReader.Close()
                End Using
                LoadSchema = strNames & MASTER_SEP_4
                For Each objSchemaEntry In iCollection
                    LoadSchema = LoadSchema & objSchemaEntry.strName & MASTER_SEP_C & objSchemaEntry.strFormat & MASTER_SEP_C & objSchemaEntry.strEncoding & MASTER_SEP_C & objSchemaEntry.strSeparator & MASTER_SEP_D
                    Dim objColumn As clsColumn
                    For Each objColumn In objSchemaEntry.cColumns
                        LoadSchema = LoadSchema & objColumn.colName & MASTER_SEP_B & objColumn.colDataType & MASTER_SEP_B & objColumn.colDataSize.ToString() & MASTER_SEP_F
                    Next
                    LoadSchema = LoadSchema & MASTER_SEP_E
                Next
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in LoadSchema:" & ex.Message, LogMessageEnum.eError, False)
        End Try
    End Function
#End Region

End Module
