' Keeps the global collections of database presets and database objects, and turns a named preset
' into an open, driver-specific connection. GetPresetDatabase finds a preset by its dbName and,
' unless told not to, returns a copy whose text fields have been passed through
' CommandInterpreter. PresetOpenDatabase then takes such a preset, builds the matching connection
' object on a clsDatabase, copies the preset fields into it and returns the result of its Open
' call. CheckFixSchemaName strips a schema name down to letters, digits and underscores.
' clsRecordset holds a DataSet and table for read results and releases them in Close.
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports wcfRemoteControl.ExportDLL

Module modDatabaseObjects

    Friend gDatabase As New Collection ' collection of database objects
    Friend gDatabasePresets As New Collection ' collection of database presets
    Friend gDatabaseShowInfoMessage As Boolean = True ' shows when a connection was established

    ''' <summary>
    ''' Driver IDs are numbered explicitly and 5 is not used. PresetOpenDatabase has no branch for
    ''' dbNotConfigured or dbRecordset, so presets with those IDs never open there.
    ''' </summary>
    Friend Enum DatabaseDriver
        dbNotConfigured = 0
        dbOdbc = 1
        dbSQLserver = 2
        dbOracle = 3
        dbOracleMS = 4
        dbRecordset = 6
        dbText = 7
        dbXML = 8
        dbMYSQL = 9
        dbOLEDB = 10
        dbOracleOLEDB = 11

    End Enum

    ''' <summary>
    ''' Check if a Database Preset is available
    ''' </summary>
    ''' <param name="strName">Name of database preset</param>
    ''' <returns>True if preset exists</returns>
    ''' <remarks></remarks>
    Friend Function isValidDBpreset(ByVal strName As String) As Boolean

        Try
            ' This looks the preset up by its collection key, not by dbName as GetPresetDatabase
            ' does. A missing key makes Collection.Item throw, and so does a stored item that is
            ' Nothing or not a clsDBpreset; each of these lands in the Catch.
            Dim strdummy As String = CType(gDatabasePresets.Item(strName), clsDBpreset).dbName
            Return True
        Catch ex As Exception
            ' Any failure of the lookup counts as "no such preset"; the exception itself is
            ' discarded.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns a clsDBpreset the name is given as parameter
    ''' </summary>
    ''' <param name="strName">Name of database preset</param>
    ''' <param name="noInterpreter">Do not handle command text</param>
    ''' <returns>Database preset</returns>
    ''' <remarks></remarks>
    Friend Function GetPresetDatabase(ByVal strName As String, Optional ByVal noInterpreter As Boolean = False) As clsDBpreset

        Try

            ' This is a linear scan on dbName, so with duplicate names the first preset in
            ' collection order wins.
            For Each xDBpreset As clsDBpreset In gDatabasePresets

                If xDBpreset.dbName = strName Then

                    ' With noInterpreter the stored preset object itself is returned, so a caller
                    ' that changes it changes the entry in gDatabasePresets for every later
                    ' caller.
                    If noInterpreter = True Then
                        ' no interpreting

                        ' check and correct values if nothing numeric is set
                        If IsNumeric(xDBpreset.dbConnectionTimeout) = False Then xDBpreset.dbConnectionTimeout = Integer.Parse(CStr(xDBpreset.dbConnectionTimeout))
                        If IsNumeric(xDBpreset.dbQueryTimeout) = False Then xDBpreset.dbQueryTimeout = Integer.Parse(CStr(xDBpreset.dbQueryTimeout))

                        xDBpreset.dbServer = xDBpreset.dbServer
                        xDBpreset.dbDSN = xDBpreset.dbDSN
                        xDBpreset.dbMDB = xDBpreset.dbMDB
                        xDBpreset.dbUID = xDBpreset.dbUID
                        xDBpreset.dbPWD = xDBpreset.dbPWD
                        xDBpreset.dbDB = xDBpreset.dbDB
                    Else
                        ' The copy is shallow, and that is enough here because the interpreted
                        ' strings replace the fields instead of changing them in place.
                        Dim xCopy As clsDBpreset = xDBpreset.Copy()

                        ' check and correct values if nothing numeric is set
                        If IsNumeric(xCopy.dbConnectionTimeout) = False Then xCopy.dbConnectionTimeout = Integer.Parse(CommandInterpreter(CStr(xCopy.dbConnectionTimeout)))
                        If IsNumeric(xCopy.dbQueryTimeout) = False Then xCopy.dbQueryTimeout = Integer.Parse(CommandInterpreter(CStr(xCopy.dbQueryTimeout)))

                        ' Interpreted values are written into a copy of the preset, so the preset
                        ' object held in gDatabasePresets keeps its original values for later calls.
                        xCopy.dbServer = CommandInterpreter(xDBpreset.dbServer)
                        xCopy.dbDSN = CommandInterpreter(xDBpreset.dbDSN)
                        xCopy.dbMDB = CommandInterpreter(xDBpreset.dbMDB)
                        xCopy.dbUID = CommandInterpreter(xDBpreset.dbUID)
                        xCopy.dbPWD = CommandInterpreter(xDBpreset.dbPWD)
                        xCopy.dbDB = CommandInterpreter(xDBpreset.dbDB)

                        Return xCopy
                    End If
                    ' This is reached only on the noInterpreter path, because the interpreting
                    ' path has already returned its copy.
                    Return xDBpreset
                End If
            Next
        Catch ex As Exception
            ' Errors from the scan or from CommandInterpreter are logged but not rethrown, so the
            ' caller only sees Nothing.
            LogMessage(">>> ERROR in GetPresetDatabase:" & ex.Message, LogMessageEnum.eError, False)
        End Try

        ' Returns Nothing both when no preset has this name and after a logged error, so callers
        ' must check for Nothing before use.
        Return Nothing
    End Function

    ''' <summary>
    ''' Remove all incompatible characters from schema name
    ''' </summary>
    ''' <param name="strName">Schema name</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' - Remove all characters except A-Z (in either case),0-9,_
    ''' </remarks>
    Friend Function CheckFixSchemaName(ByVal strName As String) As String

        Try
            ' Only upper-case letters are listed; each character is upper-cased before the test,
            ' so lower-case a-z passes too.
            Dim strChar As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789_"

            ' Each pass scans until it finds the first disallowed character, removes every
            ' occurrence of it, and then restarts the scan on the shorter string. For example,
            ' "my-schema.1" loses "-" on the first pass, becomes "myschema.1", loses "." on the
            ' second pass, and ends as "myschema1".
            Do
                For Each DUM As Char In strName
                    If Not strChar.Contains(DUM.ToString.ToUpper) Then
                        strName = strName.Replace(DUM, "")
                        ' The scan restarts because For Each is still walking the old string
                        ' instance after strName has been reassigned.
                        Continue Do
                    End If
                Next
                Exit Do
            Loop
        Catch ex As Exception

        End Try
        ' An empty string comes back empty. A Nothing input makes the For Each throw, and the
        ' empty Catch then lets Nothing be returned unchanged.
        Return strName

    End Function

    ''' <summary>
    ''' Fills in and opens a connection for the preset's driver. lDatabase must already exist,
    ''' because its dbDriver is set before anything else. The Boolean result is whatever that
    ''' driver's Open returns, or False on an exception or an unhandled driver.
    ''' </summary>
    Friend Function PresetOpenDatabase(ByVal lPreset As clsDBpreset, ByRef lDatabase As clsDatabase) As Boolean

        Try

            ' dbDriver is set before the Select, so even an unhandled driver ID is recorded on
            ' lDatabase although no connection object is created.
            lDatabase.dbDriver = lPreset.dbDriver

            Select Case lPreset.dbDriver

                ' ODBC is the only branch that reads dbDSN; it uses dbDB as the database name.
                Case DatabaseDriver.dbOdbc

                    lDatabase.dbCONodbc = New DatabaseODBC()
                    lDatabase.dbDriver = Global.wcfRemoteControl.modDatabaseObjects.DatabaseDriver.dbOdbc
                    lDatabase.dbCONodbc.DataSource = lPreset.dbDSN
                    lDatabase.dbCONodbc.Username = lPreset.dbUID
                    lDatabase.dbCONodbc.Password = lPreset.dbPWD
                    lDatabase.dbCONodbc.Database = lPreset.dbDB
                    lDatabase.dbCONodbc.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONodbc.QueryTimeout = lPreset.dbQueryTimeout

                    Return lDatabase.dbCONodbc.Open()

                Case DatabaseDriver.dbSQLserver

                    lDatabase.dbCONsqlserver = New DatabaseSQLSERVER()
                    lDatabase.dbDriver = Global.wcfRemoteControl.modDatabaseObjects.DatabaseDriver.dbSQLserver
                    lDatabase.dbCONsqlserver.Server = lPreset.dbServer
                    lDatabase.dbCONsqlserver.Username = lPreset.dbUID
                    lDatabase.dbCONsqlserver.Password = lPreset.dbPWD
                    lDatabase.dbCONsqlserver.Database = lPreset.dbDB
                    lDatabase.dbCONsqlserver.UseLogonIdentity = lPreset.dbUseLogonIdentity
                    lDatabase.dbCONsqlserver.PersisSecurityInfo = lPreset.dbPersistSecurityInfo
                    lDatabase.dbCONsqlserver.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONsqlserver.QueryTimeout = lPreset.dbQueryTimeout

                    Return lDatabase.dbCONsqlserver.Open()

                ' All three Oracle branches use dbDB as the data source, and none of them reads
                ' dbServer.
                Case DatabaseDriver.dbOracle

                    lDatabase.dbCONoracle = New DatabaseORACLE()
                    lDatabase.dbDriver = Global.wcfRemoteControl.modDatabaseObjects.DatabaseDriver.dbOracle
                    lDatabase.dbCONoracle.DataSource = lPreset.dbDB
                    lDatabase.dbCONoracle.Username = lPreset.dbUID
                    lDatabase.dbCONoracle.Password = lPreset.dbPWD
                    lDatabase.dbCONoracle.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoracle.QueryTimeout = lPreset.dbQueryTimeout

                    Return lDatabase.dbCONoracle.Open()

                Case DatabaseDriver.dbOracleOLEDB

                    lDatabase.dbCONoracleoledb = New DatabaseORACLEoledb()
                    lDatabase.dbDriver = Global.wcfRemoteControl.modDatabaseObjects.DatabaseDriver.dbOracleOLEDB
                    lDatabase.dbCONoracleoledb.DataSource = lPreset.dbDB
                    lDatabase.dbCONoracleoledb.Username = lPreset.dbUID
                    lDatabase.dbCONoracleoledb.Password = lPreset.dbPWD
                    lDatabase.dbCONoracleoledb.TrustedConnection = lPreset.dbTrustedConnection
                    lDatabase.dbCONoracleoledb.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoracleoledb.QueryTimeout = lPreset.dbQueryTimeout

                    Return lDatabase.dbCONoracleoledb.Open()

                Case DatabaseDriver.dbOracleMS

                    lDatabase.dbCONoraclems = New DatabaseORACLEmicrosoft()
                    lDatabase.dbDriver = Global.wcfRemoteControl.modDatabaseObjects.DatabaseDriver.dbOracleMS
                    lDatabase.dbCONoraclems.DataSource = lPreset.dbDB
                    lDatabase.dbCONoraclems.Username = lPreset.dbUID
                    lDatabase.dbCONoraclems.Password = lPreset.dbPWD
                    lDatabase.dbCONoraclems.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoraclems.QueryTimeout = lPreset.dbQueryTimeout

                    Return lDatabase.dbCONoraclems.Open()

                ' The OLE DB branch passes no user name or password, only the data source and the
                ' timeouts.
                Case DatabaseDriver.dbOLEDB

                    lDatabase.dbCONoledb = New DatabaseOLEDB()
                    lDatabase.dbDriver = Global.wcfRemoteControl.modDatabaseObjects.DatabaseDriver.dbOLEDB
                    lDatabase.dbCONoledb.DataSource = lPreset.dbDB
                    lDatabase.dbCONoledb.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoledb.QueryTimeout = lPreset.dbQueryTimeout

                    Return lDatabase.dbCONoledb.Open()

                Case DatabaseDriver.dbMYSQL

                    lDatabase.dbCONmysql = New DatabaseMYSQL()
                    lDatabase.dbDriver = Global.wcfRemoteControl.modDatabaseObjects.DatabaseDriver.dbMYSQL
                    lDatabase.dbCONmysql.Server = lPreset.dbServer
                    lDatabase.dbCONmysql.Username = lPreset.dbUID
                    lDatabase.dbCONmysql.Password = lPreset.dbPWD
                    lDatabase.dbCONmysql.Database = lPreset.dbDB
                    lDatabase.dbCONmysql.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONmysql.QueryTimeout = lPreset.dbQueryTimeout

                    Return lDatabase.dbCONmysql.Open()

                ' For text sources dbDB names the table and dbMDB is used as the schema folder,
                ' not as an Access file.
                Case DatabaseDriver.dbText

                    lDatabase.dbCONtext = New DatabaseTEXT()
                    lDatabase.dbDriver = Global.wcfRemoteControl.modDatabaseObjects.DatabaseDriver.dbText
                    lDatabase.dbCONtext.Table = lPreset.dbDB
                    lDatabase.dbCONtext.SchemaFolder = lPreset.dbMDB
                    lDatabase.dbCONtext.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONtext.QueryTimeout = lPreset.dbQueryTimeout

                    Return lDatabase.dbCONtext.Open()

                Case DatabaseDriver.dbXML

                    lDatabase.dbCONxml = New DatabaseXML()
                    lDatabase.dbDriver = Global.wcfRemoteControl.modDatabaseObjects.DatabaseDriver.dbXML
                    lDatabase.dbCONxml.XMLfile = lPreset.dbDB
                    lDatabase.dbCONxml.HorizontalOutput = lPreset.dbUseLogonIdentity ' Boolean muss bedeuten horizontal output XML
                    lDatabase.dbCONxml.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONxml.QueryTimeout = lPreset.dbQueryTimeout

                    Return lDatabase.dbCONxml.Open()

            End Select

        Catch ex As Exception
            ' Exceptions from creating, configuring or opening the connection are logged and
            ' turned into a False result.
            LogMessage(">>> ERROR in PresetOpenDatabase:" & ex.Message, LogMessageEnum.eError, False)
        End Try

        ' Reached for dbNotConfigured, dbRecordset and any unlisted driver value, as well as after
        ' a caught exception.
        Return False
    End Function

End Module

''' <summary>
''' This is one stored connection preset. The meaning of dbDB, dbMDB and dbUseLogonIdentity depends
''' on dbDriver, as the branches of PresetOpenDatabase show.
''' </summary>
Friend Class clsDBpreset

    Public dbName As String = "" ' Internal DB name
    Public dbDescription As String = "" ' Description of the DB
    Public dbDriver As DatabaseDriver = DatabaseDriver.dbNotConfigured ' RD driver ID
    Public dbServer As String = "" ' for SQL server 
    Public dbMDB As String = "" ' Name of MS Access database file
    Public dbDSN As String = "" ' Name of ODBC datasource  
    Public dbUID As String = "" ' Username for Logon
    Public dbPWD As String = "" ' Password for Logon
    Public dbDB As String = "" ' Name of database ( only for SQL server ,mysql and Oracle )
    ''' <summary>
    ''' The defaults 30 and 300 are passed unchanged to the connection object's ConnectionTimeout
    ''' and QueryTimeout.
    ''' </summary>
    Public dbConnectionTimeout As Integer = 30
    Public dbQueryTimeout As Integer = 300
    Public dbType As String = "" ' daily usage (read/write/read_write), cave only one writing connection is allowed but you can start multiple reading processes
    Public dbUseLogonIdentity As Boolean ' Use NTSecurity
    Public dbPersistSecurityInfo As Boolean ' Use Persistent security inforation
    Public dbTrustedConnection As Boolean ' Use Nutzeranmeldung auf Windowsebene

    ' Every field is a value or a string, so the member-wise copy can be changed without touching the original.
    Friend Function Copy() As clsDBpreset
        Return DirectCast(MemberwiseClone(), clsDBpreset)
    End Function

End Class

''' <summary>
''' This holds the DataSet and table that receive read results, together with an error text for the
''' caller.
''' </summary>
Friend Class clsRecordset
    Public ReadDataset As New DataSet ' The read Dataset
    Public rsTable1 As New DataTable("rsTable1") ' the read table
    Public isOpen As Boolean = True
    Public ErrorMessage As String = ""

    Public Sub Close()
        ' Cleanup errors are ignored, so Close never throws, and a failure on one step does not
        ' stop the remaining steps.
        On Error Resume Next

        rsTable1.Clear()
        rsTable1.Dispose()
        ReadDataset.Clear()
        ReadDataset.Dispose()

    End Sub

End Class
