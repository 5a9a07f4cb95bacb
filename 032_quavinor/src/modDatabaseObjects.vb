''' <summary>
''' Keeps the global preset collection and the last database error, and turns a preset into an open
''' connection. A preset is found by collection key (isValidDBpreset) or by dbName
''' (GetPresetDatabase), which also refreshes its resolved fields from the raw *Org text.
''' GetPresetDatabaseDBINFO can build an unregistered preset from a delimited string instead.
''' PresetOpenDatabase then creates the driver object that matches dbDriver inside a clsDatabase,
''' copies the preset values onto it and opens it. It reports failure through its Boolean result and
''' gDatabaseError rather than by throwing. CheckFixSchemaName is a standalone helper that strips a
''' name down to letters, digits and underscores.
''' </summary>
Module modDatabaseObjects

    Public dbAutoLog As Boolean = False

    ''' <summary>
    ''' Holds clsDBpreset items. isValidDBpreset looks them up by collection key and
    ''' GetPresetDatabase by dbName, so the two only agree when each item's key equals its dbName.
    ''' </summary>
    Public gDatabasePresets As New Collection
    ''' <summary>
    ''' PresetOpenDatabase sets this on every False return and never clears it on success, so it is
    ''' meaningful only right after a failure.
    ''' </summary>
    Public gDatabaseError As String = ""
    Public gDatabaseShowInfoMessage As Boolean = True

    Public gDatabase As New Collection

    ''' <summary>
    ''' Returns True when Collection.Item finds the key and the item casts to clsDBpreset; a missing
    ''' key throws, and the catch turns that into False.
    ''' </summary>
    Public Function isValidDBpreset(ByVal strName As String) As Boolean

        Try
            ' dbName is read only to force the lookup and the cast; the value itself is discarded.
            Dim c As String = CType(gDatabasePresets.Item(strName), clsDBpreset).dbName
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Scans the collection in order and returns the first preset whose dbName equals strName, or
    ''' Nothing when none matches or an error occurs. The returned object is the instance stored in
    ''' gDatabasePresets, so the rewritten fields are visible to every other holder of that preset.
    ''' </summary>
    Public Function GetPresetDatabase(ByVal strName As String, Optional ByVal noInterpreter As Boolean = False) As clsDBpreset

        Try

            For Each mPreset As clsDBpreset In gDatabasePresets
                If (mPreset.dbName = strName) Then
                    If Not noInterpreter Then
                        If Not IsNumeric(mPreset.dbConnectionTimeout) Then mPreset.dbConnectionTimeout = CommandInterpreter(mPreset.dbConnectionTimeout)
                        If Not IsNumeric(mPreset.dbQueryTimeout) Then mPreset.dbQueryTimeout = CommandInterpreter(mPreset.dbQueryTimeout)
                        ' Each resolved field is rebuilt from its *Org counterpart on every call,
                        ' so the raw text survives and is interpreted afresh each time. dbName and
                        ' dbDriver are never interpreted.
                        mPreset.dbServer = CommandInterpreter(mPreset.dbServerOrg)
                        mPreset.dbDSN = CommandInterpreter(mPreset.dbDSNOrg)
                        mPreset.dbMDB = CommandInterpreter(mPreset.dbMDBOrg)
                        mPreset.dbUID = CommandInterpreter(mPreset.dbUIDOrg)
                        mPreset.dbPWD = CommandInterpreter(mPreset.dbPWDOrg)
                        mPreset.dbDB = CommandInterpreter(mPreset.dbDBOrg)
                    End If
                    Return mPreset
                End If
            Next
        Catch ex As Exception
            ' Errors raised by CommandInterpreter end up here; they are logged, and the function
            ' falls through to return Nothing.
            LogMessage(">>> ERROR in GetPresetDatabase: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Splits the info string on MASTER_SEP_7; the first token names the driver and the remaining
    ''' tokens fill fields by position. For example, "MYSQL", "host", "user", "pw", "db" gives
    ''' dbServer=host, dbUID=user, dbPWD=pw, dbDB=db. The preset is not added to gDatabasePresets,
    ''' and its *Org fields stay empty.
    ''' </summary>
    Public Function GetPresetDatabaseDBINFO(ByVal strDBinfo As String) As clsDBpreset

        Try

            Dim mPreset As New clsDBpreset

            ' CompareMethod.Text makes the separator match regardless of letter case.
            Dim mArr() As String = Split(strDBinfo, MASTER_SEP_7, , CompareMethod.Text)
            Select Case mArr(0)
                Case "ODBC"
                    mPreset.dbDriver = DatabaseDriver.dbOdbc
                    mPreset.dbDSN = mArr(1)
                    mPreset.dbUID = mArr(2)
                    mPreset.dbPWD = mArr(3)
                    mPreset.dbDB = mArr(4)
                Case "OLEDB"
                    mPreset.dbDriver = DatabaseDriver.dbOLEDB
                    mPreset.dbDB = mArr(1)
                Case "SQLSERVER"
                    mPreset.dbDriver = DatabaseDriver.dbSQLserver
                    mPreset.dbServer = mArr(1)
                    mPreset.dbUID = mArr(2)
                    mPreset.dbPWD = mArr(3)
                    mPreset.dbDB = mArr(4)
                    ' These string tokens are converted to Boolean; "True", "False" or numeric
                    ' text convert, while any other text throws, and the whole call then returns
                    ' Nothing.
                    mPreset.dbUseLogonIdentity = mArr(5)
                    mPreset.dbPersistSecurityInfo = mArr(6)
                Case "ORACLE"
                    mPreset.dbDriver = DatabaseDriver.dbOracleOLEDB
                    mPreset.dbDB = mArr(1)
                    mPreset.dbUID = mArr(2)
                    mPreset.dbPWD = mArr(3)
                    mPreset.dbTrustedConnection = mArr(4)
                Case "ORACLEODP"
                    mPreset.dbDriver = DatabaseDriver.dbOracle
                    mPreset.dbDB = mArr(1)
                    mPreset.dbUID = mArr(2)
                    mPreset.dbPWD = mArr(3)
                Case "ORACLEMS"
                    mPreset.dbDriver = DatabaseDriver.dbOracleMS
                    mPreset.dbDB = mArr(1)
                    mPreset.dbUID = mArr(2)
                    mPreset.dbPWD = mArr(3)
                    mPreset.dbTrustedConnection = mArr(4)
                Case "MYSQL"
                    mPreset.dbDriver = DatabaseDriver.dbMYSQL
                    mPreset.dbServer = mArr(1)
                    mPreset.dbUID = mArr(2)
                    mPreset.dbPWD = mArr(3)
                    mPreset.dbDB = mArr(4)
                Case "TEXT"
                    mPreset.dbDriver = DatabaseDriver.dbText
                    ' For TEXT, the table goes into dbDB and the second token into dbMDB, which
                    ' PresetOpenDatabase uses as the schema folder.
                    mPreset.dbDB = mArr(1)
                    mPreset.dbMDB = mArr(2)
                Case "XML"
                    mPreset.dbDriver = DatabaseDriver.dbXML
                    mPreset.dbDB = mArr(1)
                ' An unrecognised driver tag yields Nothing rather than an unconfigured preset.
                Case Else
                    Return Nothing
            End Select

            Return mPreset

        Catch ex As Exception
        End Try

        ' Too few tokens for the chosen driver raise an index error that the empty catch swallows,
        ' so the caller gets the same Nothing as for an unknown tag.
        Return Nothing

    End Function

    ''' <summary>
    ''' Removes every character that is not an ASCII letter, digit or underscore. The test
    ''' uppercases each character first, so lowercase letters are kept; for example, "my-db.1"
    ''' becomes "mydb1". An error while scanning is swallowed, and whatever strName holds at that
    ''' moment is returned.
    ''' </summary>
    Public Function CheckFixSchemaName(ByVal strName As String) As String

        Try

            Dim mKeyword As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789_"
            Do While True
                For Each mChar As Char In strName
                    If Not mKeyword.Contains(mChar.ToString.ToUpper) Then
                        ' Replace removes every copy of the offending character at once, not just
                        ' this one.
                        strName = strName.Replace(mChar, "")
                        ' Restarts the scan from the first character of the shortened string. The
                        ' loop ends after a full pass that finds nothing to remove, so it makes at
                        ' most one pass per distinct disallowed character plus a final clean pass.
                        Continue Do
                    End If
                Next
                Exit Do
            Loop

        Catch ex As Exception
        End Try

        Return strName

    End Function

    ''' <summary>
    ''' dbRecordset has no branch in PresetOpenDatabase and reaches its unknown-driver error there.
    ''' </summary>
    Enum DatabaseDriver As Integer
        dbNotConfigured = 0
        dbOdbc = 1
        dbSQLserver = 2
        dbOracleOLEDB = 3
        dbOracleMS = 4
        dbRecordset = 6
        dbText = 7
        dbXML = 8
        dbMYSQL = 9
        dbOLEDB = 10
        dbOracle = 11
    End Enum

    ''' <summary>
    ''' Copies the preset's driver onto lDatabase before anything else, so dbDriver is set even when
    ''' opening fails. For a known driver, it creates a new connection object in that driver's slot,
    ''' replacing any object already there, then copies the preset values and calls Open. It returns
    ''' True only when Open succeeds; every other path returns False with gDatabaseError set.
    ''' </summary>
    Public Function PresetOpenDatabase(ByVal lPreset As clsDBpreset, ByRef lDatabase As clsDatabase) As Boolean

        Try

            lDatabase.dbDriver = lPreset.dbDriver

            Select Case lPreset.dbDriver

                Case DatabaseDriver.dbNotConfigured
                    gDatabaseError = "Database driver not configured"
                    Return False

                Case DatabaseDriver.dbOdbc

                    lDatabase.dbCONodbc = New DatabaseODBC
                    lDatabase.dbDriver = DatabaseDriver.dbOdbc
                    ' ODBC connects through the DSN; dbServer is not used here.
                    lDatabase.dbCONodbc.DataSource = lPreset.dbDSN
                    lDatabase.dbCONodbc.Username = lPreset.dbUID
                    lDatabase.dbCONodbc.Password = lPreset.dbPWD
                    lDatabase.dbCONodbc.Database = lPreset.dbDB
                    lDatabase.dbCONodbc.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONodbc.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONodbc.Open Then gDatabaseError = lDatabase.dbCONodbc.ErrorMessage : Return False
                    Return True

                Case DatabaseDriver.dbSQLserver

                    lDatabase.dbCONsqlserver = New DatabaseSQLSERVER
                    lDatabase.dbDriver = DatabaseDriver.dbSQLserver
                    lDatabase.dbCONsqlserver.Server = lPreset.dbServer
                    lDatabase.dbCONsqlserver.Username = lPreset.dbUID
                    lDatabase.dbCONsqlserver.Password = lPreset.dbPWD
                    lDatabase.dbCONsqlserver.Database = lPreset.dbDB
                    lDatabase.dbCONsqlserver.UseLogonIdentity = lPreset.dbUseLogonIdentity
                    lDatabase.dbCONsqlserver.PersisSecurityInfo = lPreset.dbPersistSecurityInfo
                    lDatabase.dbCONsqlserver.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONsqlserver.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONsqlserver.Open Then gDatabaseError = lDatabase.dbCONsqlserver.ErrorMessage : Return False
                    Return True

                Case DatabaseDriver.dbOracleOLEDB

                    lDatabase.dbCONoracleOLEDB = New DatabaseORACLEoledb
                    lDatabase.dbDriver = DatabaseDriver.dbOracleOLEDB
                    ' The Oracle branches take their data source from dbDB, not dbServer.
                    lDatabase.dbCONoracleOLEDB.DataSource = lPreset.dbDB
                    lDatabase.dbCONoracleOLEDB.Username = lPreset.dbUID
                    lDatabase.dbCONoracleOLEDB.Password = lPreset.dbPWD
                    lDatabase.dbCONoracleOLEDB.TrustedConnection = lPreset.dbTrustedConnection
                    lDatabase.dbCONoracleOLEDB.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoracleOLEDB.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONoracleOLEDB.Open Then gDatabaseError = lDatabase.dbCONoracleOLEDB.ErrorMessage : Return False
                    Return True

                Case DatabaseDriver.dbOracle

                    lDatabase.dbCONoracle = New DatabaseORACLE
                    lDatabase.dbDriver = DatabaseDriver.dbOracle
                    lDatabase.dbCONoracle.DataSource = lPreset.dbDB
                    lDatabase.dbCONoracle.Username = lPreset.dbUID
                    lDatabase.dbCONoracle.Password = lPreset.dbPWD
                    lDatabase.dbCONoracle.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoracle.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONoracle.Open Then gDatabaseError = lDatabase.dbCONoracle.ErrorMessage : Return False
                    Return True

                Case DatabaseDriver.dbOracleMS

                    lDatabase.dbCONoracleMS = New DatabaseORACLEmicrosoft
                    lDatabase.dbDriver = DatabaseDriver.dbOracleMS
                    lDatabase.dbCONoracleMS.DataSource = lPreset.dbDB
                    lDatabase.dbCONoracleMS.Username = lPreset.dbUID
                    lDatabase.dbCONoracleMS.Password = lPreset.dbPWD
                    lDatabase.dbCONoracleMS.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoracleMS.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONoracleMS.Open Then gDatabaseError = lDatabase.dbCONoracleMS.ErrorMessage : Return False
                    Return True

                Case DatabaseDriver.dbOLEDB

                    lDatabase.dbCONoledb = New DatabaseOLEDB
                    lDatabase.dbDriver = DatabaseDriver.dbOLEDB
                    ' Generic OLE DB receives only dbDB and the timeouts, with no username or
                    ' password.
                    lDatabase.dbCONoledb.DataSource = lPreset.dbDB
                    lDatabase.dbCONoledb.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoledb.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONoledb.Open Then gDatabaseError = lDatabase.dbCONoledb.ErrorMessage : Return False
                    Return True

                Case DatabaseDriver.dbMYSQL

                    lDatabase.dbCONmysql = New DatabaseMYSQL
                    lDatabase.dbDriver = DatabaseDriver.dbMYSQL
                    lDatabase.dbCONmysql.Server = lPreset.dbServer
                    lDatabase.dbCONmysql.Username = lPreset.dbUID
                    lDatabase.dbCONmysql.Password = lPreset.dbPWD
                    lDatabase.dbCONmysql.Database = lPreset.dbDB
                    lDatabase.dbCONmysql.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONmysql.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONmysql.Open Then gDatabaseError = lDatabase.dbCONmysql.ErrorMessage : Return False
                    Return True

                Case DatabaseDriver.dbText

                    lDatabase.dbCONtext = New DatabaseTEXT
                    lDatabase.dbDriver = DatabaseDriver.dbText
                    lDatabase.dbCONtext.Table = lPreset.dbDB
                    ' The text driver reuses dbDB as its table and dbMDB as its schema folder.
                    lDatabase.dbCONtext.SchemaFolder = lPreset.dbMDB
                    lDatabase.dbCONtext.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONtext.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONtext.Open Then gDatabaseError = lDatabase.dbCONtext.ErrorMessage : Return False
                    Return True

                Case DatabaseDriver.dbXML

                    lDatabase.dbCONxml = New DatabaseXML
                    lDatabase.dbDriver = DatabaseDriver.dbXML
                    lDatabase.dbCONxml.XMLfile = lPreset.dbDB
                    ' The XML driver reuses dbDB as the file path and dbUseLogonIdentity as its
                    ' output-layout flag.
                    lDatabase.dbCONxml.HorizontalOutput = lPreset.dbUseLogonIdentity
                    lDatabase.dbCONxml.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONxml.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONxml.Open Then gDatabaseError = lDatabase.dbCONxml.ErrorMessage : Return False
                    Return True

                Case Else
                    ' This branch handles dbRecordset and any value outside the enum; ToString
                    ' shows the member name, or the bare number if there is none.
                    gDatabaseError = "Unknown database driver (" & lPreset.dbDriver.ToString & ")"
                    Return False

            End Select

        Catch ex As Exception
            ' Exceptions from setting up or opening the driver, including a Nothing lDatabase on
            ' the first line, are turned into gDatabaseError, and the function then returns False.
            gDatabaseError = ex.Message
        End Try

        Return False

    End Function

End Module
