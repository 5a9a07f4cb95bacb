' Handles configuration-file encryption, backup listing and restore, a keyed selection sort for VB
' Collections, setup of the pairing database tables, transaction counters read from the registry,
' workflow log lookup, and parsing of database preset strings. Results go back as text: fields are
' joined by MASTER_SEP_7, each record ends with MASTER_SEP_4, and "1" or "0" marks success or
' failure. ListBackupFiles orders its directories through SortCollection. BackupRestore copies
' .ini files into the Config folder and passes each one to EncryptFile. GetDBinfo builds its label
' from the object that GetPresetDatabase returns. PairingSaveTest needs pHashingTable and
' pPartnerTable to hold table names before it runs.
Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Imports ODP = Oracle.DataAccess.Client

Partial Module modMain
#Region "Constants"
#End Region

#Region "Global types and variables"
    ''' <summary>
    ''' Hashing table name used by PairingSaveTest. It is matched case-insensitively against the
    ''' schema list and inserted directly into the SQL text.
    ''' </summary>
    Private pHashingTable As String
    ''' <summary>
    ''' Partner table name, used the same way as pHashingTable.
    ''' </summary>
    Private pPartnerTable As String
#End Region

#Region "Global functions"
    ''' <summary>
    ''' Returns the plain text of a config file. An encrypted file is read whole in the system
    ''' default encoding and decrypted with the machine ID as key. A decryption counts as good only
    ''' if its output starts with ";". A missing or empty file, or any exception, gives "".
    ''' </summary>
    Private Function GetDecrypted(ByVal strFilename As String) As String
        Try
            If isEncrypted(strFilename) Then
                ' The GoTo jumps to the label at the end of the Try, so the function falls through
                ' to Return "".
                If Not File.Exists(strFilename) Then GoTo errorhandler
                Dim strInfo As String = ""
                Using sr As New StreamReader(strFilename, System.Text.Encoding.Default)
                    With sr
                        strInfo = .ReadToEnd()
                        .Close()
                    End With
                End Using

                If strInfo = "" Then GoTo errorhandler

                Dim strDecrypted As String = newDecrypt(strInfo, GetMachineID())
                ' newDecrypt is tried first. If its output does not start with ";",
                ' DecryptString128Bit is tried on the same stored text. An empty decryption result
                ' makes Substring throw, and the Catch then returns "".
                If strDecrypted.Substring(0, 1) <> ";" Then strDecrypted = DecryptString128Bit(strInfo, GetMachineID())
                If strDecrypted.Substring(0, 1) = ";" Then
                    Return strDecrypted
                Else
                    ' If neither routine produced the ";" prefix, the stored text is returned
                    ' unchanged.
                    Return strInfo
                End If
            End If
            Return File.ReadAllText(strFilename, System.Text.Encoding.Default)
errorhandler:
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Rewrites the file in place with newEncrypt output, keyed to the machine ID. It reads and
    ''' writes in the same default encoding that GetDecrypted uses. The isEncrypted check keeps a
    ''' second call from encrypting the file twice. Errors are logged, not thrown.
    ''' </summary>
    Private Sub EncryptFile(strFilename As String)
        Try
            If isEncrypted(strFilename) Then Exit Sub

            Dim strInfo As String = ""
            Using sr As New StreamReader(strFilename, System.Text.Encoding.Default)
                With sr
                    strInfo = .ReadToEnd()
                    .Close()
                End With
            End Using
            File.WriteAllText(strFilename, newEncrypt(strInfo, GetMachineID()), System.Text.Encoding.Default)
        Catch ex As Exception
            LogMessage(">>> ERROR in EncryptFile: " & ex.Message, LogMessageEnum.eError, False)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the backup sets that are immediate subdirectories of strBackupdir and contain an
    ''' "Info" file. Protected sets are those whose name starts with a capital "P". Each record is
    ''' the flag, the first two lines of Info, and the directory name. Example: with bProtected
    ''' False, directories "B2" and "A1" give
    ''' "0"&amp;SEP7&amp;l1&amp;SEP7&amp;l2&amp;SEP7&amp;"A1"&amp;SEP4 followed by the same record
    ''' for B2.
    ''' </summary>
    Friend Function ListBackupFiles(strBackupdir As String, bProtected As Boolean) As String
        Dim strInfo As String = ""
        Try
            Dim baseDir As New DirectoryInfo(strBackupdir)
            Dim tmpCollection As Collection = New Collection
            Dim foundDirectories As DirectoryInfo() = baseDir.GetDirectories()
            For Each myDir As DirectoryInfo In foundDirectories
                ' AndAlso means File.Exists is checked only for directories whose prefix matches
                ' the requested kind.
                If ((bProtected And myDir.Name.Substring(0, 1) = "P") Or (Not bProtected And myDir.Name.Substring(0, 1) <> "P")) AndAlso File.Exists(myDir.FullName & "\Info") Then
                    Dim newDir As New clsDirectory
                    newDir.strDirectory = myDir.FullName
                    tmpCollection.Add(newDir)
                End If
            Next myDir
            ' All entries share one parent, so sorting by full path orders them by directory name.
            ' The sort ignores case because SortCollection uppercases its keys.
            SortCollection(tmpCollection, "strDirectory", True)
            For Each tmpDirectory As clsDirectory In tmpCollection
                ' FileInfo is used only for its Name and FullName on the directory path. The
                ' filter is repeated before Info is opened.
                Dim myDir As New FileInfo(tmpDirectory.strDirectory)
                If ((bProtected And myDir.Name.Substring(0, 1) = "P") Or (Not bProtected And myDir.Name.Substring(0, 1) <> "P")) AndAlso File.Exists(myDir.FullName & "\Info") Then
                    Using sr As New StreamReader(myDir.FullName & "\Info", System.Text.Encoding.Default)
                        With sr
                            If bProtected Then
                                strInfo = strInfo & "1" & MASTER_SEP_7
                            Else
                                strInfo = strInfo & "0" & MASTER_SEP_7
                            End If
                            ' At the end of the file ReadLine returns Nothing, which concatenates
                            ' as empty text. A one-line Info file therefore yields an empty second
                            ' field.
                            strInfo = strInfo & .ReadLine & MASTER_SEP_7
                            strInfo = strInfo & .ReadLine & MASTER_SEP_7
                            strInfo = strInfo & myDir.Name & MASTER_SEP_4
                            .Close()
                        End With
                    End Using
                End If
            Next tmpDirectory
            Return strInfo
        Catch ex As Exception
            LogMessage(">>> ERROR in ListBackupFiles:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Copies every top-level .ini file from the backup directory into Config under the startup
    ''' path, then encrypts each copy that is not already encrypted. Returns "1" when the loop
    ''' finishes. If an exception occurs, it returns "0", and files copied before the failure stay
    ''' in place.
    ''' </summary>
    Friend Function BackupRestore(strBackupdir As String) As String
        Try
            Dim baseDir As New DirectoryInfo(strBackupdir)
            Dim foundFiles As FileInfo() = baseDir.GetFiles("*.ini", SearchOption.TopDirectoryOnly)
            For Each myFile As FileInfo In foundFiles
                _FileCopy(myFile.FullName, Application.StartupPath & "\Config\" & myFile.Name, True)
                If Not isEncrypted(Application.StartupPath & "\Config\" & myFile.Name) Then EncryptFile(Application.StartupPath & "\Config\" & myFile.Name)
            Next myFile
            Return "1"
        Catch ex As Exception
            LogMessage(">>> ERROR in BackupRestore:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return "0"
    End Function
#Region "Sort Functions"
    ''' <summary>
    ''' Selection sort on a 1-based VB Collection, comparing the uppercased value of the property
    ''' named by psSortPropertyName, read late-bound through CallByName. Moving an item means
    ''' removing it and adding it again with a key. That key comes from psKeyPropertyName if given,
    ''' otherwise from the item's MyKey member. Keys must be unique, or Add throws and the sort
    ''' stops with the error logged.
    ''' </summary>
    Friend Sub SortCollection(ByVal col As Collection, psSortPropertyName As String, pbAscending As Boolean, Optional psKeyPropertyName As String = "")
        ' Sort the collection.
        Try
            Dim lngI As Integer
            Dim lngJ As Integer
            Dim lngBest As Integer
            Dim obj As Object
            Dim sBest As String
            Dim sThis As String
            Dim bResult As Boolean
            ' True only when a key property name is passed. Otherwise every item must expose
            ' MyKey.
            Dim bCreatesKeys = (psKeyPropertyName <> "")
            Dim sKey As String

            ' Runs to Count-1 because the last position is filled by elimination. A collection
            ' with zero or one item skips the loop entirely.
            For lngI = 1 To col.Count - 1

                ' Find the lowest remaining item in the list.
                obj = col(lngI)
                sBest = CallByName(obj, psSortPropertyName, vbGet).ToString.ToUpper
                lngBest = lngI
                For lngJ = lngI + 1 To col.Count
                    obj = col(lngJ)
                    sThis = CallByName(obj, psSortPropertyName, vbGet).ToString.ToUpper
                    ' A strict comparison keeps the earlier of two equal values, so ties are never
                    ' moved.
                    If pbAscending Then
                        bResult = sThis < sBest
                    Else
                        bResult = sThis > sBest
                    End If
                    If bResult Then
                        sBest = sThis
                        lngBest = lngJ
                    End If
                    obj = Nothing
                Next lngJ

                ' If the best is not lngI, swap it into position.
                If lngBest <> lngI Then
                    ' Swap.
                    obj = col(lngBest)
                    ' Removing the best item and adding it back before lngI shifts the items in
                    ' between right by one. Example: C,A,B with lngI=1 finds A at 2 and gives
                    ' A,C,B; lngI=2 then finds B at 3 and gives A,B,C.
                    col.Remove(lngBest)
                    If bCreatesKeys Then
                        sKey = CallByName(obj, psKeyPropertyName, vbGet).ToString
                        col.Add(obj, sKey, lngI)
                    Else
                        col.Add(obj, obj.MyKey, lngI)
                    End If
                    obj = Nothing
                End If

                obj = Nothing
            Next lngI
        Catch ex As Exception
            LogMessage(">>> ERROR in SortCollection:" & ex.Message, LogMessageEnum.eError)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Loads the configuration and opens the database named by the "PAIRING" preset. It then makes
    ''' sure the hashing and partner tables exist with the expected columns. The result is a series
    ''' of status records, and the connection is closed on every exit. If LoadConfiguration fails,
    ''' "" is returned.
    ''' </summary>
    Public Function PairingSaveTest(strSessionID As String) As String
        Dim strInfo As String = ""
        Dim ldb As New clsDatabase
        Try
            If LoadConfiguration() Then
                If isValidDBpreset("PAIRING") Then
                    Dim objDBpreset As clsDBpreset = gDatabasePresets("PAIRING")
                    If Not objDBpreset Is Nothing Then
                        With ldb
                            .dbDriver = objDBpreset.dbDriver
                            .strHandle = objDBpreset.dbName
                            .strDescription = objDBpreset.dbDescription
                            .intConnectionTimeout = objDBpreset.dbConnectionTimeout
                            .intQueryTimeout = objDBpreset.dbQueryTimeout

                            ' The driver, name and timeouts are copied onto ldb first;
                            ' PresetOpenDatabase then connects using the preset.
                            If PresetOpenDatabase(objDBpreset, ldb) Then
                                strInfo = "1" & MASTER_SEP_7 & "Pairing database opened" & MASTER_SEP_4
                            Else
                                ' The numbers [1] to [3] tell the three failures apart: the open
                                ' failed, the preset object was Nothing, or the preset was not
                                ' valid.
                                strInfo = "0" & MASTER_SEP_7 & "Error opening database [1]" & MASTER_SEP_4
                                Try
                                    ldb.Close()
                                Catch ex As Exception
                                Finally
                                    ldb = Nothing
                                End Try
                                Return strInfo
                            End If
                        End With
                    Else
                        strInfo = "0" & MASTER_SEP_7 & "Error opening database [2]" & MASTER_SEP_4
                        Try
                            ldb.Close()
                        Catch ex As Exception
                        Finally
                            ldb = Nothing
                        End Try
                        Return strInfo
                    End If
                Else
                    strInfo = "0" & MASTER_SEP_7 & "Error opening database [3]" & MASTER_SEP_4
                    Try
                        ldb.Close()
                    Catch ex As Exception
                    Finally
                        ldb = Nothing
                    End Try
                    Return strInfo
                End If

                Dim Connected As Boolean = False
                ' A TABLE_TYPE containing "TABLE" accepts values such as "TABLE" and "BASE TABLE"
                ' and skips views.
                For Each newRow As DataRow In ldb.SchemaTables.Rows
                    If newRow.Item("TABLE_TYPE").ToString.Contains("TABLE") Then
                        If newRow.Item("TABLE_NAME").ToString.ToUpper = pHashingTable.ToUpper Then
                            Connected = True
                            strInfo = strInfo & "1" & MASTER_SEP_7 & "Hashing table passed" & MASTER_SEP_4
                            Exit For
                        End If
                    End If
                Next
                If Not Connected Then
                    ' A minimal table is created first. Because it has no primary key, the next
                    ' statement's condition holds, and the table is dropped and recreated with the
                    ' full column set and strHash as primary key.
                    If Not ldb.Query("CREATE TABLE " & pHashingTable & " (strHash varchar(50), strServer varchar(50), strInstance varchar(50))") Then
                        strInfo = strInfo & "0" & MASTER_SEP_7 & ldb.ErrorMessage & MASTER_SEP_4
                        Try
                            ldb.Close()
                        Catch ex As Exception
                        Finally
                            ldb = Nothing
                        End Try
                        Return strInfo
                    End If

                    ' The bracketed names, IF NOT EXISTS blocks and INFORMATION_SCHEMA lookups are
                    ' T-SQL, so this step targets SQL Server. The return values of these Query
                    ' calls are not checked.
                    ldb.Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLE_CONSTRAINTS " _
                        & "WHERE CONSTRAINT_TYPE = 'PRIMARY KEY' " _
                        & "AND TABLE_NAME = '" & pHashingTable & "') " _
                        & "BEGIN " _
                        & "DROP TABLE " & pHashingTable & " " _
                        & "CREATE TABLE " & pHashingTable & " " _
                        & "(" _
                        & "[strHash] varchar(50) not null," _
                        & "[strServer] varchar(50)," _
                        & "[strInstance] varchar(50)," _
                        & "[strWorkflowInfo] varchar(1024), " _
                        & "[strStage] int, " _
                        & "[strTimestamp] datetime, " _
                        & "primary key (strHash)" _
                        & ") " _
                        & "END")
                    ' Converts the column to varchar(50) only when it is not already varchar.
                    ldb.Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'strServer' AND DATA_TYPE='varchar' AND TABLE_NAME = '" & pHashingTable & "') " _
                              & "BEGIN " _
                              & "ALTER TABLE " & pHashingTable & " ALTER COLUMN [strServer] varchar(50) " _
                              & "END")
                    ldb.Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'strInstance' AND DATA_TYPE='varchar' AND TABLE_NAME = '" & pHashingTable & "') " _
                              & "BEGIN " _
                              & "ALTER TABLE " & pHashingTable & " ALTER COLUMN [strInstance] varchar(50) " _
                              & "END")

                    ' Reported as passed once the CREATE succeeded, whatever the follow-up
                    ' statements returned.
                    strInfo = strInfo & "1" & MASTER_SEP_7 & "Hashing table passed" & MASTER_SEP_4
                    LogMessage("[" & ClientInfo(strSessionID) & "] Created Pairing Hashing table [" & pHashingTable & "]", LogMessageEnum.eNormal)
                End If


                ' The flag is reused for the partner table check.
                Connected = False
                For Each newRow As DataRow In ldb.SchemaTables.Rows
                    If newRow.Item("TABLE_TYPE").ToString.Contains("TABLE") Then
                        If newRow.Item("TABLE_NAME").ToString.ToUpper = pPartnerTable.ToUpper Then
                            Connected = True
                            strInfo = strInfo & "1" & MASTER_SEP_7 & "Partner table passed" & MASTER_SEP_4
                            Exit For
                        End If
                    End If
                Next
                If Not Connected Then
                    If Not ldb.Query("CREATE TABLE " & pPartnerTable _
                            & " ([strServer] varchar(50), [strInstance] varchar(50), [strConfig] varchar(max), " _
                            & "[intRestart] int)") Then
                        strInfo = strInfo & "0" & MASTER_SEP_7 & ldb.ErrorMessage & MASTER_SEP_4
                        Try
                            ldb.Close()
                        Catch ex As Exception
                        Finally
                            ldb = Nothing
                        End Try
                        Return strInfo
                    End If

                    strInfo = strInfo & "1" & MASTER_SEP_7 & "Partner table passed" & MASTER_SEP_4
                    LogMessage("[" & ClientInfo(strSessionID) & "] Created Pairing Partner table [" & pPartnerTable & "]", LogMessageEnum.eNormal)
                Else
                    ' An existing partner table gets strConfig and intRestart added if sys.columns
                    ' shows them missing, then its key columns are made varchar. A freshly created
                    ' table skips this because it already has all four columns.
                    ldb.Query("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'strConfig' AND Object_ID = Object_ID(N'" & pPartnerTable & "')) " _
                              & "BEGIN " _
                              & "ALTER TABLE " & pPartnerTable & " ADD [strConfig] varchar(max) " _
                              & "END")
                    ldb.Query("IF NOT EXISTS(SELECT 1 FROM sys.columns WHERE Name = N'intRestart' AND Object_ID = Object_ID(N'" & pPartnerTable & "')) " _
                            & "BEGIN " _
                            & "ALTER TABLE " & pPartnerTable & " ADD [intRestart] int " _
                            & "END")
                    ldb.Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'strServer' AND DATA_TYPE='varchar' AND TABLE_NAME = '" & pPartnerTable & "') " _
                              & "BEGIN " _
                              & "ALTER TABLE " & pPartnerTable & " ALTER COLUMN [strServer] varchar(50) " _
                              & "END")
                    ldb.Query("IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'strInstance' AND DATA_TYPE='varchar' AND TABLE_NAME = '" & pPartnerTable & "') " _
                              & "BEGIN " _
                              & "ALTER TABLE " & pPartnerTable & " ALTER COLUMN [strInstance] varchar(50) " _
                              & "END")
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in PairingSaveTest:" & ex.Message, LogMessageEnum.eError)
        End Try
        ' Reached after the normal path or a logged exception. The early returns above close the
        ' connection themselves.
        Try
            ldb.Close()
        Catch ex As Exception
        Finally
            ldb = Nothing
        End Try
        Return strInfo
    End Function

    ''' <summary>
    ''' Returns a transaction count as text. A numeric dInstance reads the "Transactions" value
    ''' under HKLM Software\&lt;Company&gt;\&lt;ProductNameShort&gt;\Daemon&lt;n&gt;. Any other
    ''' value is taken as a pool name, and the counts of that pool's daemons are added up. A single
    ''' space means nothing was found or an error occurred.
    ''' </summary>
    Friend Function GetTransactions(dInstance As String) As String
        Try
            Dim tmpTransactions As Object = Nothing
            If IsNumeric(dInstance) Then
                Try
                    ' If the key is missing, OpenSubKey returns Nothing, GetValue then throws, and
                    ' the handler returns " ".
                    Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, False)
                        tmpTransactions = regKey.GetValue("Transactions")
                    End Using
                Catch ex As Exception
                    Return " "
                End Try
                Try
                    ' A missing value leaves tmpTransactions as Nothing. ToString then throws, the
                    ' empty Catch swallows it, and the function reaches the final " ".
                    If tmpTransactions.ToString & "" <> "" Then Return tmpTransactions.ToString
                Catch
                End Try
            Else
                'Try if we have a name
                For Each lpool As clsPool In gPools
                    If lpool.varName = dInstance Then
                        Dim dCnt As Long = 0
                        ' varDaemons is colon-separated, and empty parts are skipped. Example:
                        ' "1:3:" with stored values 10 and 5 returns "15".
                        Dim arrDaemons() As String = lpool.varDaemons.Split(":"c)
                        For Each lInstance As String In arrDaemons
                            If lInstance <> "" Then
                                Try
                                    Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & lInstance, False)
                                        tmpTransactions = regKey.GetValue("Transactions")
                                    End Using
                                Catch ex As Exception
                                    Return " "
                                End Try
                                If tmpTransactions.ToString & "" <> "" Then
                                    ' A missing or non-numeric value makes ToString or Long.Parse
                                    ' throw. The outer handler logs it and " " is returned.
                                    dCnt += Long.Parse(tmpTransactions.ToString)
                                End If
                            End If
                        Next
                        ' The first pool whose name matches decides the result, even if it has no
                        ' daemons, in which case the result is "0".
                        Return dCnt.ToString
                    End If
                Next
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in GetTransactions:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return " "
    End Function

    ''' <summary>
    ''' Returns the first file matching WF*_&lt;name&gt;.log, in the order Directory.GetFiles yields
    ''' them. No match or a missing directory throws inside the inner Try, and "" is returned.
    ''' </summary>
    Friend Function GetLogfileName(strDirectory As String, strWorkflowname As String) As String
        Try
            Try
                Return Directory.GetFiles(strDirectory, "WF*_" & strWorkflowname & ".log")(0)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            LogMessage(">>> ERROR in GetLogfileName:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Builds a short label such as "[SQLSERVER] server:db " with a trailing space. ODBC shows the
    ''' DSN, and all three Oracle drivers share "[ORACLE]". An unknown preset type makes
    ''' GetPresetDatabase return Nothing, the With block then throws, and "" is returned.
    ''' </summary>
    Friend Function GetDBinfo(strDBinfo As String) As String
        Try
            Dim objDBpreset As clsDBpreset = GetPresetDatabase(strDBinfo)
            With objDBpreset
                Select Case .dbDriver
                    Case DatabaseDriver.dbOracleMS
                        Return "[ORACLE] " & .dbDB & " "
                    Case DatabaseDriver.dbMYSQL
                        Return "[MYSQL] " & .dbDB & " "
                    Case DatabaseDriver.dbOdbc
                        Return "[ODBC] " & .dbDSN & " "
                    Case DatabaseDriver.dbOLEDB
                        Return "[OLEDB] " & .dbDB & " "
                    Case DatabaseDriver.dbOracle
                        Return "[ORACLE] " & .dbDB & " "
                    Case DatabaseDriver.dbOracleOLEDB
                        Return "[ORACLE] " & .dbDB & " "
                    Case DatabaseDriver.dbSQLserver
                        Return "[SQLSERVER] " & .dbServer & ":" & .dbDB & " "
                    Case DatabaseDriver.dbText
                        Return "[TEXT] " & .dbDB & " "
                    Case DatabaseDriver.dbXML
                        Return "[XML] " & .dbDB & " "
                    Case Else
                End Select
            End With
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Parses a MASTER_SEP_7-separated preset. The first field picks the driver and decides which
    ''' later fields are read, by position. Example:
    ''' "MYSQL"&amp;SEP7&amp;host&amp;SEP7&amp;user&amp;SEP7&amp;pw&amp;SEP7&amp;db fills the
    ''' server, user, password and database fields. Too few fields throw an index error, which is
    ''' logged, and Nothing is returned.
    ''' </summary>
    Friend Function GetPresetDatabase(strDBinfo As String) As clsDBpreset
        Try
            Dim dbc As New clsDBpreset
            ' A limit of -1 keeps every field, and CompareMethod.Text matches the separator
            ' without regard to case.
            Dim arrDBinfo() As String = Split(strDBinfo, MASTER_SEP_7, -1, CompareMethod.Text)
            Select Case arrDBinfo(0)
                Case "ODBC"
                    With dbc
                        .dbDriver = DatabaseDriver.dbOdbc
                        .dbDSN = arrDBinfo(1)
                        .dbUID = arrDBinfo(2)
                        .dbPWD = arrDBinfo(3)
                        .dbDB = arrDBinfo(4)
                    End With
                Case "OLEDB"
                    With dbc
                        .dbDriver = DatabaseDriver.dbOLEDB
                        .dbDB = arrDBinfo(1)
                    End With
                Case "SQLSERVER"
                    With dbc
                        .dbDriver = DatabaseDriver.dbSQLserver
                        .dbServer = arrDBinfo(1)
                        .dbUID = arrDBinfo(2)
                        .dbPWD = arrDBinfo(3)
                        .dbDB = arrDBinfo(4)
                        ' SQLSERVER alone reads fields 5 and 6, so its string needs seven parts.
                        .dbUseLogonIdentity = arrDBinfo(5)
                        .dbPersistSecurityInfo = arrDBinfo(6)
                    End With
                Case "ORACLE"
                    With dbc
                        .dbDriver = DatabaseDriver.dbOracle
                        .dbDB = arrDBinfo(1)
                        .dbUID = arrDBinfo(2)
                        .dbPWD = arrDBinfo(3)
                        .dbTrustedConnection = arrDBinfo(4)
                    End With
                Case "ORACLEODP"
                    With dbc
                        .dbDriver = DatabaseDriver.dbOracleOLEDB
                        .dbDB = arrDBinfo(1)
                        .dbUID = arrDBinfo(2)
                        .dbPWD = arrDBinfo(3)
                    End With
                Case "ORACLEMS"
                    With dbc
                        .dbDriver = DatabaseDriver.dbOracleMS
                        .dbDB = arrDBinfo(1)
                        .dbUID = arrDBinfo(2)
                        .dbPWD = arrDBinfo(3)
                        .dbTrustedConnection = arrDBinfo(4)
                    End With
                Case "MYSQL"
                    With dbc
                        .dbDriver = DatabaseDriver.dbMYSQL
                        .dbServer = arrDBinfo(1)
                        .dbUID = arrDBinfo(2)
                        .dbPWD = arrDBinfo(3)
                        .dbDB = arrDBinfo(4)
                    End With
                Case "TEXT"
                    With dbc
                        .dbDriver = DatabaseDriver.dbText
                        .dbDB = arrDBinfo(1)
                        .dbMDB = arrDBinfo(2)
                    End With
                Case "XML"
                    With dbc
                        .dbDriver = DatabaseDriver.dbXML
                        .dbDB = arrDBinfo(1)
                    End With
                Case Else
                    ' An unrecognised type returns Nothing without logging.
                    dbc = Nothing
            End Select
            Return dbc
        Catch ex As Exception
            LogMessage(">>> ERROR in GetPresetDatabase:" & ex.Message, LogMessageEnum.eError)
        End Try
        Return Nothing
    End Function
#End Region
End Module
