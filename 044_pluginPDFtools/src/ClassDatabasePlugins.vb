' Opens database connections from named presets and defines the plain data classes that carry
' plugin settings. Presets of type clsDBpreset are held in the shared collection gDatabasePresets.
' A caller can check a name with isValidDBpreset or fetch a preset with GetPresetDatabase, then
' pass it to PresetOpenDatabase. That routine copies the preset's fields into the driver-specific
' connection object on a clsDatabase and opens it. On failure, callers read the reason from
' gDatabaseError, which successful opens leave untouched.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Module modDatabaseObjectsPlugins
    Friend gDatabase As New Collection
    ''' <summary>
    ''' Holds clsDBpreset objects. isValidDBpreset reads them by collection key, while
    ''' GetPresetDatabase matches the dbName field, so the two lookups agree only when each preset
    ''' is added under its own dbName.
    ''' </summary>
    Friend gDatabasePresets As New Collection
    ''' <summary>
    ''' Holds the message of the last failed open or caught exception from PresetOpenDatabase;
    ''' callers should read it only after a False result.
    ''' </summary>
    Friend gDatabaseError As String = ""

    ''' <summary>
    ''' PresetOpenDatabase handles only dbOdbc, dbOLEDB, dbSQLserver, dbOracle, dbOracleODP,
    ''' dbmsOracle and dbMYSQL; any other value makes it return False.
    ''' </summary>
    Friend Enum DatabaseDriver
        dbNotConfigured = 0
        dbOdbc = 1
        dbSQLserver = 2
        dbOracle = 3
        dbmsOracle = 4
        dbRecordset = 6
        dbText = 7
        dbXML = 8
        dbMYSQL = 9
        dbOLEDB = 10
        dbOracleODP = 11
        dbSharePointOLEDB = 12
        dbExportODBC = 15
        dbExportSQLSERVER = 16
        dbODBCxml = 17
        dbSQLSERVERxml = 18
    End Enum

    ''' <summary>
    ''' Indexing a VB Collection with a string key that is absent throws, as does a CType on an item
    ''' that is not a clsDBpreset; both land in the Catch and give False.
    ''' </summary>
    Friend Function isValidDBpreset(ByVal strName As String) As Boolean
        Try
            Dim lName As String = CType(gDatabasePresets.Item(strName), clsDBpreset).dbName
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Scans linearly and returns the first preset whose dbName equals strName exactly
    ''' (case-sensitive string comparison by default), or Nothing when none matches or the
    ''' collection holds a non-clsDBpreset item.
    ''' </summary>
    Friend Function GetPresetDatabase(ByVal strName As String) As clsDBpreset
        Try
            Dim lPreset As clsDBpreset
            For Each lPreset In gDatabasePresets
                If lPreset.dbName = strName Then
                    Return lPreset
                End If
            Next lPreset
            Return Nothing
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds a fresh connection object for the preset's driver, fills it from the preset, then
    ''' calls its Open. It returns True only when Open succeeds. lDatabase must already exist,
    ''' because a Nothing reference throws on the first assignment and is reported through the
    ''' Catch.
    ''' </summary>
    Friend Function PresetOpenDatabase(ByVal lPreset As clsDBpreset, ByRef lDatabase As clsDatabase) As Boolean
        Try
            ' Copied here and then set again inside each handled branch, so for unhandled drivers
            ' lDatabase still records the preset's driver even though nothing was opened.
            lDatabase.dbDriver = lPreset.dbDriver
            Select Case lPreset.dbDriver
                ' ODBC takes its data source from dbDSN and also passes user, password and
                ' database name.
                Case DatabaseDriver.dbOdbc
                    lDatabase.dbCONodbc = New DatabaseODBC
                    lDatabase.dbDriver = DatabaseDriver.dbOdbc
                    lDatabase.dbCONodbc.DataSource = lPreset.dbDSN
                    lDatabase.dbCONodbc.Username = lPreset.dbUID
                    lDatabase.dbCONodbc.Password = lPreset.dbPWD
                    lDatabase.dbCONodbc.Database = lPreset.dbDB
                    lDatabase.dbCONodbc.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONodbc.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONodbc.Open Then
                        gDatabaseError = lDatabase.dbCONodbc.ErrorMessage
                        Return False
                    End If
                    Return True
                ' OLEDB passes only dbDSN and the timeouts, so any credentials must already be
                ' inside that string.
                Case DatabaseDriver.dbOLEDB
                    lDatabase.dbCONoledb = New DatabaseOLEDB
                    lDatabase.dbDriver = DatabaseDriver.dbOLEDB
                    lDatabase.dbCONoledb.DataSource = lPreset.dbDSN
                    lDatabase.dbCONoledb.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoledb.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONoledb.Open Then
                        gDatabaseError = lDatabase.dbCONoledb.ErrorMessage
                        Return False
                    End If
                    Return True
                ' SQL Server addresses the host through dbServer rather than dbDSN and is the only
                ' branch that passes the logon-identity and persist-security flags.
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
                    If Not lDatabase.dbCONsqlserver.Open Then
                        gDatabaseError = lDatabase.dbCONsqlserver.ErrorMessage
                        Return False
                    End If
                    Return True
                ' Both Oracle branches and the Microsoft Oracle branch take their data source from
                ' dbDB, not from dbServer or dbDSN.
                Case DatabaseDriver.dbOracle
                    lDatabase.dbCONoracleoledb = New DatabaseORACLE
                    lDatabase.dbDriver = DatabaseDriver.dbOracleODP
                    lDatabase.dbCONoracleoledb.DataSource = lPreset.dbDB
                    lDatabase.dbCONoracleoledb.Username = lPreset.dbUID
                    lDatabase.dbCONoracleoledb.Password = lPreset.dbPWD
                    lDatabase.dbCONoracleoledb.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoracleoledb.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONoracleoledb.Open Then
                        gDatabaseError = lDatabase.dbCONoracleoledb.ErrorMessage
                        Return False
                    End If
                    Return True
                ' This is the only branch that forwards dbTrustedConnection.
                Case DatabaseDriver.dbOracleODP
                    lDatabase.dbCONoracle = New DatabaseORACLEoledb
                    lDatabase.dbDriver = DatabaseDriver.dbOracle
                    lDatabase.dbCONoracle.DataSource = lPreset.dbDB
                    lDatabase.dbCONoracle.Username = lPreset.dbUID
                    lDatabase.dbCONoracle.Password = lPreset.dbPWD
                    lDatabase.dbCONoracle.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoracle.QueryTimeout = lPreset.dbQueryTimeout
                    lDatabase.dbCONoracle.TrustedConnection = lPreset.dbTrustedConnection
                    If Not lDatabase.dbCONoracle.Open Then
                        gDatabaseError = lDatabase.dbCONoracle.ErrorMessage
                        Return False
                    End If
                    Return True
                Case DatabaseDriver.dbmsOracle
                    lDatabase.dbCONoraclems = New DatabaseORACLEmicrosoft
                    lDatabase.dbDriver = DatabaseDriver.dbmsOracle
                    lDatabase.dbCONoraclems.DataSource = lPreset.dbDB
                    lDatabase.dbCONoraclems.Username = lPreset.dbUID
                    lDatabase.dbCONoraclems.Password = lPreset.dbPWD
                    lDatabase.dbCONoraclems.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONoraclems.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONoraclems.Open Then
                        gDatabaseError = lDatabase.dbCONoraclems.ErrorMessage
                        Return False
                    End If
                    Return True
                ' MySQL uses the same server-plus-database fields as SQL Server, without the
                ' identity flags.
                Case DatabaseDriver.dbMYSQL
                    lDatabase.dbCONmysql = New DatabaseMYSQL
                    lDatabase.dbDriver = DatabaseDriver.dbMYSQL
                    lDatabase.dbCONmysql.Server = lPreset.dbServer
                    lDatabase.dbCONmysql.Username = lPreset.dbUID
                    lDatabase.dbCONmysql.Password = lPreset.dbPWD
                    lDatabase.dbCONmysql.Database = lPreset.dbDB
                    lDatabase.dbCONmysql.ConnectionTimeout = lPreset.dbConnectionTimeout
                    lDatabase.dbCONmysql.QueryTimeout = lPreset.dbQueryTimeout
                    If Not lDatabase.dbCONmysql.Open Then
                        gDatabaseError = lDatabase.dbCONmysql.ErrorMessage
                        Return False
                    End If
                    Return True
                ' Execution falls out of the Select to End Function, so the function returns its
                ' default False without setting gDatabaseError.
                Case Else
            End Select
        Catch ex As Exception
            gDatabaseError = ex.Message
            Return False
        End Try
    End Function

End Module

#Region "Support classes"
<System.Runtime.InteropServices.ComVisibleAttribute(False)> _
Friend Class clsPluginInfo
    Public varName As String = ""
    Public varCategory As String = ""
    Public varMetaData As String = ""

    Public Sub New(ByVal strName As String, ByVal strCategory As String, ByVal strMetaData As String)
        MyBase.New()

        varName = strName
        varCategory = strCategory
        varMetaData = strMetaData
    End Sub
End Class

<System.Runtime.InteropServices.ComVisibleAttribute(False)> _
Friend Class clsVariable
    Public varName As String = ""
    Public varValue As String = ""
    Public varDescription As String = ""
    Public varReadOnly As Boolean = False
    Public varGroup As String = ""
    Public varLastUpdate As Date
    Public varHidden As Boolean = False
End Class

<System.Runtime.InteropServices.ComVisibleAttribute(False)> _
Friend Class clsGroups
    Public varName As String = ""
    Public varDescription As String = ""
End Class

<System.Runtime.InteropServices.ComVisibleAttribute(False)> _
Friend Class clsPreset
    Public Description As String = ""
End Class

<System.Runtime.InteropServices.ComVisibleAttribute(False)> _
Friend Class clsErrorList
    Public ErrorID As String = ""
    Public Timestamp As String = ""
    Public WorkflowName As String = ""
    Public Command As String = ""
    Public ErrorMessage As String = ""
    Public Logfile As String = ""

End Class

<System.Runtime.InteropServices.ComVisibleAttribute(False)> _
Friend Class clsTrigger
    Public varTrigger As String = ""
    Public varDescription As String = ""
End Class

''' <summary>
''' PresetOpenDatabase does not read dbName, dbDescription, dbMDB or dbType. Only the drivers listed
''' in its branches use the remaining fields.
''' </summary>
<System.Runtime.InteropServices.ComVisibleAttribute(False)> _
Friend Class clsDBpreset
    Public dbName As String = ""
    Public dbDescription As String = ""
    Public dbDriver As DatabaseDriver
    Public dbServer As String = ""
    Public dbMDB As String = ""
    Public dbDSN As String = ""
    Public dbUID As String = ""
    Public dbPWD As String = ""
    Public dbDB As String = ""
    ''' <summary>
    ''' These defaults reach the connection object unchanged whenever a preset does not override
    ''' them.
    ''' </summary>
    Public dbConnectionTimeout As Integer = 30
    Public dbQueryTimeout As Integer = 300
    Public dbType As String = ""
    Public dbUseLogonIdentity As Boolean
    Public dbPersistSecurityInfo As Boolean
    Public dbTrustedConnection As Boolean
End Class

#End Region
