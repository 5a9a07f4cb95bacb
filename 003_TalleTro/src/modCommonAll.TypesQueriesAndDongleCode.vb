' Defines the shared record structures and option enums for comments, commands, triggers, logging
' and file handling, plus helpers that look items up in global collections, list conversion tables
' and split SQL scripts into single queries. A script goes from GetQueries to QueryParser, which
' strips comments with a lexer definition file or, if that file is missing or fails, with the
' regex-based QueryParserFallback; GetQueries then joins lines and cuts the text at query
' terminators. DongleCode reads two encrypted license records from the registry and checks each
' against a signature built from the machine name, name, company and expiration. CheckLicense
' loads the registry data itself before checking, so callers need no earlier call.
' clsFileTimestamp records a file's timestamp, size and key together with the moment the record
' was created.
Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions
Imports System.Globalization

Partial Module modCommonAll

    Friend Structure CommentType
        Dim CommentText As String
        Dim lLeft As Single
        Dim lTop As Single
        Dim lHeight As Single
        Dim lWidth As Single
        Dim lColor As Integer
        Dim lVertical As Single
        Dim lHorizontal As Single
        Dim lIndex As Integer
    End Structure

    Friend Structure CommandType
        Dim iTag As Integer
        Dim Label As String
        Dim Command As String
        Dim Tooltip As String
        Dim Data As String
    End Structure

    Friend Structure TriggerType
        Dim Enabled As Integer
        Dim Trigger As String
        Dim Label As String
        Dim Data As String
        Dim orgData As String
        Dim xPos As Single
        Dim yPos As Single
    End Structure

    'log message types
    Friend Enum LogMessageEnum
        ''' <summary>
        ''' Only the first member is numbered; the rest count up by one, so eError is 2 and
        ''' eDebugPooling is 8, and inserting or reordering members changes any stored numeric
        ''' values.
        ''' </summary>
        eNormal = 0
        eWarning
        eError
        eSystemNormal
        eSystemWarning
        eSystemError
        eDebugSystem
        eDebugPairing
        eDebugPooling
    End Enum

    'trigger field defines
    Friend Enum enumTrigger
        ''' <summary>
        ''' Implicit numbering makes eFTP equal 10; numeric values follow the declaration order.
        ''' </summary>
        eScheduled = 0
        eHotfolder
        eEventLog
        eSyslog
        eProcess
        eOnCondition
        eWorkflow
        eS3
        eAmazonGlacierInventory
        eAmazonGlacierArchive
        eFTP
    End Enum

    Friend Enum enumEnabled
        eDisabled = 0
        eEnabled
        eStandby
        eSeparator
        eGroup
        eSubgroup
        eNewSeparator
    End Enum

    Friend Enum enumTriggerType
        eNormal = 0
        eStartup
        eFixed
        eTime
        eDate
        eDateTime
        eShutdown
    End Enum

    Friend Enum enumArchiveBitOption
        ArchiveBitOn = 0
        ArchiveBitOff
    End Enum

    Friend Enum enumDebugLogging
        None = 0
        All
        System
        Pairing
        Pooling
    End Enum

    Friend Enum enumFileOrder
        OldestFirst = 0
        NewestFirst
        SmallestFirst
        BiggestFirst
        FilenameAZ
        FilenameZA
    End Enum

    Friend Enum enumPairedFailOption
        optionDisable = 0
        optionStop
        optionRestart
    End Enum

    Friend Enum enumRejectedOption
        Skip = 0
        Remove
        Move
    End Enum

    Friend Enum enumTimestamp
        CreationDate = 0
        ModificationDate
    End Enum

    Friend Enum enumTimestampOption
        Exact = 0
        Before
        After
    End Enum

    ''' <summary>
    ''' Relies on exceptions for the result: a missing key makes Collection.Item throw, and an item
    ''' that is not a clsPlugin makes CType throw, so both give False. Reading Registered only
    ''' forces the lookup and cast; its value is ignored.
    ''' </summary>
    Function PluginExists(ByVal strPluginName As String) As Boolean

        Try

            ' look for plugin
            Dim tester = CType(gPlugins.Item(strPluginName), clsPlugin).Registered

            ' found it
            Return True

        Catch ex As Exception

            ' not found
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Fills gConversionTables only when it is empty, then serves the cached list on later calls.
    ''' "[None]" is added first, so a failed or invalid internal database still leaves one entry,
    ''' and later calls return that list without retrying. An exception returns a new empty
    ''' Collection instead of the shared one.
    ''' </summary>
    Function GetConversionTables() As Collection

        Dim table As DataTable
        Dim i As Integer

        Try

            ' get tables from internal database
            If gConversionTables.Count = 0 Then

                ' check internal preset
                gConversionTables.Add("[None]")

                ' check if internal preset is still valid
                If isValidDBpreset("INTERNAL") Then

                    ' create database access
                    Dim oInternal As New clsDatabase

                    ' open internal database
                    If PresetOpenDatabase(gDatabasePresets.Item("INTERNAL"), oInternal) Then

                        ' get schema
                        table = oInternal.SchemaTables

                        ' possible format "table"
                        For i = 0 To table.Rows.Count - 1

                            ' fully qualified table name
                            If table.Rows(i).Item("TABLE_TYPE").ToString.Contains("TABLE") Then
                                ' The prefix test is case-sensitive, but the exclusion below
                                ' upper-cases the name first, so the functions table is skipped
                                ' whatever its case after the prefix.
                                If Regex.IsMatch(table.Rows(i).Item("TABLE_NAME").ToString, "^INTERNAL_") Then
                                    If table.Rows(i).Item("TABLE_NAME").ToString.ToUpper <> "INTERNAL_FUNCTIONS" Then
                                        gConversionTables.Add(table.Rows(i).Item("TABLE_NAME").ToString)
                                    End If
                                End If
                            End If

                        Next

                        ' close database
                        oInternal.Close()

                    End If

                    ' discard database
                    oInternal = Nothing

                End If

            End If

            ' deliver tables
            Return gConversionTables

        Catch ex As Exception

            ' done
            Return New Collection

        End Try

    End Function

    ''' <summary>
    ''' Splits a script into single queries. A query ends at a line whose last character is ";"
    ''' or whose last word is "GO" in any case, and the terminator is dropped.
    ''' Returns Nothing for empty input or on error, otherwise a collection that may be empty.
    ''' </summary>
    Function GetQueries(ByVal strQuery As String, ByVal bInteractive As Boolean, ByVal bXML As Boolean) As Collection

        Dim allQueries As String
        Dim queries As Collection
        Dim queryList() As String
        Dim query As String

        Try

            ' check query
            If strQuery = "" Then Return Nothing

            ' create collection
            allQueries = ""
            queries = New Collection

            ' convert line-feeds
            strQuery = strQuery.Replace(MASTER_SEP_6, vbCrLf)
            strQuery = strQuery.Replace(MASTER_SEP_8, vbCrLf)

            ' split to lines
            queryList = Split(QueryParser(strQuery, bInteractive, bXML), vbCrLf, -1, CompareMethod.Text)

            ' check each line
            For Each line As String In queryList

                ' empty line
                line = line.Trim

                ' check comments
                If line <> "" And Left(line, 2) <> "--" Then

                    ' check end of query
                    If Right(line, 1) = ";" Then
                        ' The trailing ";" is dropped and the [_QT_] marker is appended, e.g.
                        ' "SELECT 1;" becomes "SELECT 1[_QT_]".
                        allQueries = allQueries & line.Substring(0, line.Length - 1) & "[_QT_]"
                    ElseIf Right(line, 2).ToUpper = "GO" AndAlso (line.Length = 2 OrElse Char.IsWhiteSpace(line(line.Length - 3))) Then
                        allQueries = allQueries & line.Substring(0, line.Length - 2) & "[_QT_]"
                    Else
                        ' Lines without a terminator are joined with a single space, so "SELECT *"
                        ' followed by "FROM t;" yields "SELECT * FROM t[_QT_]".
                        allQueries = allQueries & line & " "
                    End If

                End If

            Next

            ' check if there is a query
            If allQueries <> "" Then

                ' check for single query
                If allQueries.Contains("[_QT_]") Then

                    ' split queries
                    For Each query In Split(allQueries, "[_QT_]", -1, CompareMethod.Text)
                        ' Pieces are trimmed and empty ones dropped, such as the empty text after
                        ' a final marker. Trailing text with no terminator still becomes a query:
                        ' "A;" then "B" gives "A[_QT_]B " and the queries A and B.
                        If query.Trim <> "" Then queries.Add(query.Trim)
                    Next

                ElseIf allQueries = "" Then

                    ' warning
                    If bInteractive Then
                        MessageBox.Show("No queries found!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        LogMessage(">>> WARNING: no queries found!", LogMessageEnum.eWarning, True)
                    End If

                Else

                    ' warning
                    If bInteractive Then
                        ' Text without any marker adds nothing to the collection, so the caller
                        ' gets this warning followed by the no-queries message below.
                        MessageBox.Show("Query is not closed by a query-terminator!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        LogMessage(">>> ERROR: Query is not closed by a query-terminator!", LogMessageEnum.eError, True)
                    End If

                End If

            End If

            'check collection
            If queries.Count = 0 Then
                If bInteractive Then
                    MessageBox.Show("No queries found!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    LogMessage(">>> WARNING: no queries found!", LogMessageEnum.eWarning, True)
                End If
            End If

            ' done
            Return queries

        Catch ex As Exception

            ' done
            If bInteractive Then
                MessageBox.Show(ex.Message, "GetQueries", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                LogMessage(">>> ERROR in GetQueries: " & ex.Message, LogMessageEnum.eError, True)
            End If

            ' Nothing on an exception, unlike the possibly empty collection on success, lets
            ' callers tell a failure from an empty script.
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' XML text is returned untouched. Otherwise comment and region tokens are removed using the
    ''' SQL lexer definition next to the executable. If that file is missing, or the lexer throws,
    ''' the text goes through QueryParserFallback instead.
    ''' </summary>
    Private Function QueryParser(ByVal commandText As String, ByVal bInteractive As Boolean, ByVal bXML As Boolean) As String

        Dim queryString As String = commandText

        Try

            ' check for XML
            If bXML Then

                ' XML query
                Return commandText

            End If

            ' check parser file
            If FileExists(Application.StartupPath & "\Lexer.SQL.xml") Then

                Using parser As New ActiproSoftware.SyntaxEditor.SyntaxEditor

                    parser.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", 0)
                    parser.Text = commandText

                    Dim aRanges As New List(Of ActiproSoftware.SyntaxEditor.TextRange)
                    ' Walks every token from offset 0 to the end of the document and collects the
                    ' ranges whose token key is one of the comment or region keys listed below.
                    Dim tStream As ActiproSoftware.SyntaxEditor.TextStream = parser.Document.GetTextStream(0)

                    Do Until tStream.IsAtDocumentEnd
                        For Each sToken As String In {
                                "CommentDefaultToken",
                                "RegionStartToken", "EndRegionStartToken", "CommentStartToken",
                                "MultiLineCommentDefaultToken", "MultiLineCommentStartToken", "MultiLineCommentEndToken"
                            }

                            If tStream.Token.Key = sToken Then aRanges.Add(tStream.Token.TextRange)

                        Next
                        tStream.GoToNextToken()
                    Loop

                    If aRanges.Count > 0 Then
                        ' Deleting from the last range back to the first keeps the offsets of
                        ' ranges that are still pending valid, because each deletion only shifts
                        ' text after it.
                        For i As Integer = aRanges.Count - 1 To 0 Step -1
                            parser.Document.DeleteText(CType(11, ActiproSoftware.SyntaxEditor.DocumentModificationType), aRanges(i))
                        Next
                    End If

                    queryString = parser.Text
                    parser.Visible = False

                End Using

            Else

                ' warning
                If bInteractive Then
                    MessageBox.Show("Lexer.SQL.xml not found!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    LogMessage(">>> WARNING in QueryParser: Lexer.SQL.xml not found!", LogMessageEnum.eWarning, True)
                End If

                ' use fall-back
                queryString = QueryParserFallback(commandText)

            End If

            Return queryString

        Catch ex As Exception

            ' return original
            If bInteractive Then
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                LogMessage(">>> WARNING in QueryParser: " & ex.Message, LogMessageEnum.eWarning, True)
            End If

        End Try

        ' use fall-back
        queryString = QueryParserFallback(commandText)

        ' Reached only after an exception in the lexer path, so the fallback works from the
        ' untouched commandText.
        Return queryString

    End Function


    ''' <summary>
    ''' Removes comments and tabs, then collapses runs of spaces. Any exception returns the input
    ''' unchanged.
    ''' </summary>
    Private Function QueryParserFallback(ByVal commandText As String) As String

        Try

            Dim regEx As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Multiline          ' regex options
            Dim tmpQuery As String = commandText                                                    ' query
            Dim regPatern As String = "('(''|[^'])*')|[\t]|(--[^\r\n]*)|(/\*[\w\W]*?(?=\*/)\*/)"   ' regular expression patern
            Dim results As MatchCollection                                                          ' regular expression results

            ' get all matches
            results = System.Text.RegularExpressions.Regex.Matches(tmpQuery, regPatern, regEx)

            'it reduce string only one space
            For i As Integer = results.Count - 1 To 0 Step -1
                ' Every non-literal match becomes one space. Working from the last match back
                ' keeps the earlier match indexes valid, e.g. "SELECT 'a--b' -- x" keeps the
                ' literal and turns the trailing comment into a space.
                With results(i)
                    If Not .Value.StartsWith("'") Then
                        tmpQuery = tmpQuery.Substring(0, .Index) & " " & tmpQuery.Substring(.Index + .Length)
                    End If
                End With
            Next

            ' get all white spaces
            results = System.Text.RegularExpressions.Regex.Matches(tmpQuery, "'([^']|'')*'|[ ]{2,}", regEx)

            ' reduce all white spaces
            For i As Integer = results.Count - 1 To 0 Step -1
                With results(i)
                    If Not .Value.StartsWith("'") And Not .Value.EndsWith("'") Then
                        ' Keeping the substring from Index + Length - 1 keeps the last space of
                        ' the run, so "A   B" becomes "A B". Literal matches start and end with a
                        ' quote and are skipped, which keeps spaces inside strings.
                        tmpQuery = tmpQuery.Substring(0, .Index) & tmpQuery.Substring(.Index + .Length - 1)
                    End If
                End With
            Next


            Return tmpQuery.Trim

        Catch ex As Exception

            Return commandText

        End Try

    End Function
End Module

''' <summary>
''' Holds two license records, the Manager one for the program and the Database one for the database
''' feature. Both are decrypted with a key that includes the upper-case machine name, and each is
''' checked by re-encrypting the signed fields and comparing the result with the stored key.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Class DongleCode

    ' constants
    Dim TOOL_KEY_COMMON As String
    ''' <summary>
    ''' Set from DBKEY in RegistrationLoadRegistry; it stays Nothing until that runs, as does
    ''' TOOL_KEY_COMMON.
    ''' </summary>
    Dim DB_KEY_COMMON As String

    ' license key
    Dim gRunnable As String

    ' product info
    Private pInfo As New ProductInfo

    ' license results
    Private lRegName As String = ""
    ''' <summary>
    ''' The Database record's values; "" means missing or undecryptable, which CheckLicense treats
    ''' as no database license.
    ''' </summary>
    Private lRegCompany As String = ""
    Private lRegExpiration As String = ""
    Private lRegRunnable As String = ""

    ' database status
    Private lDBunlocked As Boolean = False

    ''' <summary>
    ''' Reads each value under the LicenseManager hive for the product. Manager values are decrypted
    ''' with TOOL_KEY_COMMON plus the machine name, Database values with DB_KEY_COMMON plus the
    ''' machine name. A missing value yields "" from GetValue's default. A missing key makes
    ''' GetValue return Nothing, so ToString throws and the catch ends the sequence, leaving the
    ''' later values unread.
    ''' </summary>
    Private Sub RegistrationLoadRegistry()

        'load registration from registry
        Try

            ' get registry keys
            TOOL_KEY_COMMON = MAINKEY
            DB_KEY_COMMON = DBKEY

            ' get machine info
            regMachineInfo = MachineInfo

            ' get license
            regName = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Manager", "Name", "").ToString, TOOL_KEY_COMMON & regMachineInfo)
            regCompany = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Manager", "Company", "").ToString, TOOL_KEY_COMMON & regMachineInfo)
            regExpiration = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Manager", "Expiration", "").ToString, TOOL_KEY_COMMON & regMachineInfo)
            gRunnable = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Manager", "LicenseKey", "").ToString, TOOL_KEY_COMMON & regMachineInfo)
            regType = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Manager", "LicenseType", "").ToString, TOOL_KEY_COMMON & regMachineInfo)

            ' get database license
            lRegName = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Database", "Name", "").ToString, DB_KEY_COMMON & regMachineInfo)
            lRegCompany = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Database", "Company", "").ToString, DB_KEY_COMMON & regMachineInfo)
            lRegExpiration = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Database", "Expiration", "").ToString, DB_KEY_COMMON & regMachineInfo)
            lRegRunnable = DoDecrypt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\" & pInfo.Company & "\LicenseManager\" & pInfo.LicenseHive & "\Database", "LicenseKey", "").ToString, DB_KEY_COMMON & regMachineInfo)

        Catch MySettings As Exception
            'do nothing
        End Try

    End Sub

    ''' <summary>
    ''' Same lookup-by-exception pattern as PluginExists: reading Name forces the collection lookup
    ''' and the cast to clsTrigger, and any failure gives False.
    ''' </summary>
    Friend Function TriggersExists(ByVal strTriggerName As String) As Boolean

        Try

            'look for plugin
            Dim tester As String

            'try to get plugin
            tester = CType(gTriggers.Item(strTriggerName), clsTrigger).Name

            'found it
            Return True

        Catch
            'not found
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Only CheckLicense sets the backing field, so this stays False until a check has run.
    ''' </summary>
    Friend ReadOnly Property dbUnlocked() As Boolean
        Get
            Return lDBunlocked
        End Get
    End Property

    Friend ReadOnly Property MachineInfo() As String
        Get
            ' The upper-case computer name appears both in the decryption keys and in the signed
            ' text, which ties both licenses to the machine name.
            Return SystemInformation.ComputerName.ToUpper
        End Get
    End Property

    ''' <summary>
    ''' Loads the registry data, sets the database flag independently of the result, then validates
    ''' the Manager license. The signed text joins machine, name, company and expiration with "_",
    ''' e.g. "PC1_N_C_" for an empty expiration. Any exception, a bad signature or missing fields
    ''' end in False.
    ''' </summary>
    Friend Function CheckLicense() As Boolean

        'verify current license
        Try

            'load registration from registry
            RegistrationLoadRegistry()

            'check database parameters
            If lRegName = "" Or lRegCompany = "" Or lRegRunnable = "" Then
                'database license not found
                lDBunlocked = False
            Else
                'signature
                lDBunlocked = Calculate(MachineInfo & "_" & lRegName & "_" & lRegCompany & "_" & lRegExpiration, lRegRunnable, DB_KEY_COMMON & MachineInfo)
            End If

            'check runnable parameters
            If regName = "" Or regCompany = "" Or gRunnable = "" Then

                'not found
                Return False

            Else

                ' signature
                If Calculate(MachineInfo & "_" & regName & "_" & regCompany & "_" & regExpiration, gRunnable, TOOL_KEY_COMMON & MachineInfo) Then

                    'check expiration
                    If regExpiration = "" Then

                        ' check online availability
                        If gInfo.DoOnlineCheck Then
                            Return CheckOnlineLicense()
                        Else
                            Return True
                        End If

                    Else

                        ' time left
                        Dim daysLeft As Long = DateDiff(DateInterval.Day, Date.Now, Date.ParseExact(regExpiration, "dd-MM-yyyy", DateTimeFormatInfo.InvariantInfo))

                        ' check daysLeft
                        If daysLeft > 65 Or daysLeft < 0 Then Return False

                        ' check dates
                        Try

                            ' get runtime
                            Dim sTmp As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion", "CommonInfo" & EncryptString128Bit(dInstance & regExpiration, GetMachineID), "0").ToString

                            'decrypt runtime
                            If sTmp <> "0" Then

                                ' decrypt runtime
                                sTmp = DecryptString128Bit(sTmp, GetMachineID & "_" & dInstance)
                                ' The first two characters of the decrypted text are dropped
                                ' before parsing.
                                sTmp = sTmp.Substring(2, sTmp.Length - 2)

                            End If

                            ' An absent value parses as 0. A parse or decrypt error is swallowed
                            ' by the inner catch, leaving globalRuntime as it was and continuing
                            ' to the online check.
                            globalRuntime = Integer.Parse(sTmp)

                            'runtime too big - license issue
                            If globalRuntime > MAINEXTRALOG Then Return False

                        Catch
                            ' do nothing
                        End Try

                        ' check online availability
                        If gInfo.DoOnlineCheck Then
                            Return CheckOnlineLicense()
                        Else
                            Return True
                        End If

                    End If

                End If

            End If

        Catch MySettings As Exception
            'do nothing
        End Try

        ' Reached on a signature mismatch or after any exception in the outer block.
        Return False

    End Function

    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String

        'decrypt
        Try
            ' Any decryption failure yields "", so callers treat undecryptable data the same as a
            ' missing value.
            Return DecryptString128Bit(Data, strKey)
        Catch
            'do nothing
        End Try

        'error
        Return ""

    End Function

    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean

        'calculates on data to get reg
        Try

            'calculate
            If psEncrypt(strData, strKey) = strReg Then
                Return True
            Else
                Return False
            End If

        Catch
            'do nothing
        End Try

        'calculation error
        Return False

    End Function

    'ConvertStringFromHex is no longer used.
    Private Function ConvertStringFromHex(ByVal strHex As String) As String

        'convert string from hex
        Try

            Dim x As Integer
            Dim strTmp As String = ""

            ' convert
            For x = 1 To Len(strHex) Step 2
                ' Mid is 1-based and takes two characters per step, so "4142" gives 0x41 and 0x42,
                ' i.e. "AB". A final odd digit is parsed alone, and any non-hex pair makes the
                ' whole result "".
                strTmp = strTmp & Chr(Integer.Parse(Mid(strHex, x, 2), NumberStyles.HexNumber))
            Next x

            'done
            Return strTmp

        Catch
            'conversion error
            Return ""
        End Try

    End Function

End Class

''' <summary>
''' Bundles a file's timestamp, size and key with the time the record was made; doUpdate starts
''' True.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Friend Class clsFileTimestamp

    Public fileFound As DateTime
    Public fileTimestamp As DateTime
    Public fileSize As Long
    Public myKey As String = ""
    Public doUpdate As Boolean = True

    Public Sub New(ByVal _timestamp As DateTime, ByVal _filesize As Long, ByVal _key As String)

        ' set file-timestamp
        fileFound = DateTime.Now
        fileTimestamp = _timestamp
        fileSize = _filesize
        myKey = _key

    End Sub

End Class
