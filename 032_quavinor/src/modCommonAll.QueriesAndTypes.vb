' Splits SQL script text into single statements and declares the data types shared by workflow
' editing and processing. GetQueries turns the master separators into line breaks and hands the
' text to QueryParser. QueryParser strips comments with a SyntaxEditor lexer loaded from
' Lexer.SQL.xml in the startup folder, or with the regex-based QueryParserFallback when that file
' is missing or parsing fails. GetQueries then joins the lines back together and cuts statements
' at a trailing ";" or a trailing GO. Problems go to a message box when interactive and to
' LogMessage otherwise. The rest of the file defines structures, enums and the clsFileTimestamp
' and clsWorkflow classes, whose constructor sets every workflow default.
Imports ActiproSoftware.SyntaxEditor
Imports System.Text.RegularExpressions

Partial Module modCommonAll

    ''' <summary>
    ''' Returns Nothing for empty input or an exception, and an empty Collection plus a warning when
    ''' no statement survives. Example: the lines "SELECT 1;", "SELECT 2" and "GO" become "SELECT
    ''' 1[_QT_]SELECT 2 [_QT_]", which splits into "SELECT 1" and "SELECT 2".
    ''' </summary>
    Friend Function GetQueries(strQuery As String, bInteractive As Boolean, bXML As Boolean) As Collection

        Try
            If strQuery = "" Then Return Nothing

            Dim sQuery As String = ""
            Dim listQuery As New Collection

            ' Turning both separators into line breaks lets them end a line, so a terminator
            ' placed before a separator is still detected below.
            strQuery = strQuery.Replace(MASTER_SEP_6, vbCrLf)
            strQuery = strQuery.Replace(MASTER_SEP_8, vbCrLf)
            'Parse all queries
            Dim strParsedQuery As String = QueryParser(strQuery, bInteractive, bXML)

            ' The split is on CR+LF only, so lines separated by a bare LF stay together and only
            ' the end of that combined line is checked for a terminator.
            For Each strQueryItem As String In Split(strParsedQuery, vbNewLine, -1, CompareMethod.Text)
                strQueryItem = strQueryItem.Trim
                If strQueryItem = "" Then Continue For
                ' The "--" check matters mostly on the XML path, where QueryParser returns the
                ' text with its comments still in place.
                If Left(strQueryItem, 2) = "--" Then Continue For

                ' A terminator counts only at the end of a line, so "SELECT 1; SELECT 2" on one
                ' line stays a single piece; a line without a terminator is joined to the next
                ' with a space.
                If Right(strQueryItem, 1) = ";" Then
                    sQuery &= strQueryItem.Substring(0, strQueryItem.Length - 1) & "[_QT_]"
                ElseIf Right(strQueryItem, 2).ToUpper = "GO" AndAlso (strQueryItem.Length = 2 OrElse Char.IsWhiteSpace(strQueryItem(strQueryItem.Length - 3))) Then
                    sQuery &= strQueryItem.Substring(0, strQueryItem.Length - 2) & "[_QT_]"
                Else
                    sQuery &= strQueryItem & " "
                End If
            Next

            If sQuery <> "" Then
                ' The marker is split away and blank pieces are dropped, so doubled terminators do
                ' not add empty statements.
                If sQuery.Contains("[_QT_]") Then
                    For Each strQuerySplitted As String In Split(sQuery, "[_QT_]", -1, CompareMethod.Text)
                        If strQuerySplitted.Trim <> "" Then listQuery.Add(strQuerySplitted.Trim)
                    Next
                ElseIf sQuery = "" Then
                    If bInteractive Then
                        MessageBox.Show("No queries found!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        LogMessage(">>> WARNING: no queries found!", LogMessageEnum.eWarning, True)
                    End If
                Else
                    If bInteractive Then
                        MessageBox.Show("Query is not closed by a query-terminator!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        LogMessage(">>> ERROR: Query is not closed by a query-terminator!", LogMessageEnum.eError, True)
                    End If
                End If
            End If

            ' Also reached when every piece between markers was blank.
            If listQuery.Count = 0 Then
                If bInteractive Then
                    MessageBox.Show("No queries found!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    LogMessage(">>> WARNING: no queries found!", LogMessageEnum.eWarning, True)
                End If
            End If

            Return listQuery

        Catch ex As Exception
            If bInteractive Then
                MessageBox.Show(ex.Message, "GetQueries", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                LogMessage(">>> ERROR in GetQueries: " & ex.Message, LogMessageEnum.eError, True)
            End If

            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the text unchanged for XML input; otherwise it returns the text without comment and
    ''' region tokens, or whatever QueryParserFallback gives back.
    ''' </summary>
    Private Function QueryParser(commandText As String, bInteractive As Boolean, bXML As Boolean) As String
        Dim strCommand As String = commandText

        Try
            If bXML Then Return commandText

            'Need to have the right xml file!
            If FileExists(Application.StartupPath & "\Lexer.SQL.xml") Then

                ' The editor is used only to tokenize the text and is disposed at the end of the
                ' Using block.
                Using es As New SyntaxEditor()

                    es.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.SQL.xml", 0)

                    es.Text = commandText

                    Dim _tokenList As New List(Of TextRange)
                    Dim _stream As TextStream = es.Document.GetTextStream(0)

                    ' Walks every token of the document and records the range of each one whose
                    ' key is in the comment and region list below.
                    While Not _stream.IsAtDocumentEnd

                        For Each tokenName As String In {
                        "CommentDefaultToken", "RegionStartToken",
                        "EndRegionStartToken", "CommentStartToken",
                        "MultiLineCommentDefaultToken",
                        "MultiLineCommentStartToken",
                        "MultiLineCommentEndToken"
                        }
                            If _stream.Token.Key = tokenName Then
                                _tokenList.Add(_stream.Token.TextRange)
                            End If
                        Next
                        _stream.GoToNextToken()
                    End While

                    If _tokenList.Count > 0 Then
                        ' Ranges are deleted from last to first, so deleting one does not move the
                        ' offsets of the ranges still waiting before it.
                        For i As Integer = _tokenList.Count - 1 To 0 Step -1
                            es.Document.DeleteText(CType(11, DocumentModificationType), _tokenList(i))
                        Next

                    End If

                    strCommand = es.Text

                    es.Visible = False
                End Using
            Else
                If bInteractive Then
                    MessageBox.Show("Lexer.SQL.xml not found!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    LogMessage(">>> WARNING in QueryParser: Lexer.SQL.xml not found!", LogMessageEnum.eWarning, True)
                End If

                ' Without the lexer file the regex fallback still removes comments, so GetQueries
                ' keeps working.
                strCommand = QueryParserFallback(commandText)
            End If
        Catch ex As Exception
            If bInteractive Then
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                LogMessage(">>> WARNING in QueryParser: " & ex.Message, LogMessageEnum.eWarning, True)
            End If

            ' Any lexer error also drops to the fallback, applied to the original text rather than
            ' to partly edited text.
            strCommand = QueryParserFallback(commandText)
        End Try

        Return strCommand

    End Function

    ''' <summary>
    ''' Returns the input unchanged if either regex pass throws.
    ''' </summary>
    Private Function QueryParserFallback(commandText As String) As String

        Try

            Dim regexOptions As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Multiline

            Dim cleanedUpCommandText As String = commandText

            'Comments
            Dim matches As MatchCollection = Regex.Matches(cleanedUpCommandText, "('(''|[^'])*')|[\t]|(--[^\r\n]*)|(/\*[\w\W]*?(?=\*/)\*/)", regexOptions)
            ' Editing from the last match backwards keeps the Index of the earlier matches valid.
            For i As Integer = matches.Count - 1 To 0 Step -1
                Dim m As Match = matches(i)
                If Not m.Value.StartsWith("'") Then
                    cleanedUpCommandText = cleanedUpCommandText.Substring(0, m.Index) & " " & cleanedUpCommandText.Substring(m.Index + m.Length)
                End If
                m = Nothing
            Next

            'more as 1 space after each other and not between quotes
            matches = Regex.Matches(cleanedUpCommandText, "'([^']|'')*'|[ ]{2,}", regexOptions)
            For i As Integer = matches.Count - 1 To 0 Step -1
                Dim m As Match = matches(i)
                ' Quoted literals are skipped; a run of spaces is cut down to its last space, so
                ' "A   B" becomes "A B".
                If Not m.Value.StartsWith("'") And Not m.Value.EndsWith("'") Then
                    cleanedUpCommandText = cleanedUpCommandText.Substring(0, m.Index) & cleanedUpCommandText.Substring(m.Index + m.Length - 1)
                End If
                m = Nothing
            Next

            Return cleanedUpCommandText.Trim

        Catch ex As Exception
            Return commandText

        End Try

    End Function

    ''' <summary>
    ''' One tool step of a workflow, held in clsWorkflow.Commands.
    ''' </summary>
    Friend Structure CommandType
        ''' <summary>
        ''' order of the tool in the workflow commands tree
        ''' </summary>
        Dim iTag As Integer
        ''' <summary>
        ''' label/task name
        ''' </summary>
        Dim Label As String
        ''' <summary>
        ''' The tool name
        ''' </summary>
        Dim Command As String
        ''' <summary>
        ''' Text to display in the tooltip for this tool
        ''' </summary>
        Dim Tooltip As String
        ''' <summary>
        ''' The parameters of this tool
        ''' </summary>
        Dim Data As String
    End Structure

    ''' <summary>
    ''' One text note drawn on the workflow diagram, held in clsWorkflow.Comments.
    ''' </summary>
    Friend Structure CommentType
        ''' <summary>
        ''' Text to display
        ''' </summary>
        Dim CommentText As String
        ''' <summary>
        ''' Left side of the comment in the diagram
        ''' </summary>
        Dim lLeft As Single
        ''' <summary>
        ''' Top side of the comment in the diagram
        ''' </summary>
        Dim lTop As Single
        ''' <summary>
        ''' Height to display the comment text
        ''' </summary>
        Dim lHeight As Single
        ''' <summary>
        ''' Width to display the comment text
        ''' </summary>
        Dim lWidth As Single
        ''' <summary>
        ''' Background color to render the comment
        ''' </summary>
        Dim lColor As Integer
        Dim lVertical As Single
        Dim lHorizontal As Single
        Dim lIndex As Integer
    End Structure

    ''' <summary>
    ''' The severity passed to LogMessage; GetQueries uses eWarning and eError.
    ''' </summary>
    Friend Enum LogMessageEnum
        eNormal
        eWarning
        eError
        eSystemNormal
        eSystemWarning
        eSystemError
        eDebugSystem
        eDebugPairing
        eDebugPooling
    End Enum

    ''' <summary>
    ''' One trigger entry held in clsWorkflow.Triggers, with xPos and yPos giving its position.
    ''' </summary>
    Friend Structure TriggerType
        Dim Enabled As Integer
        ''' <summary>Type of trigger (scheduled, hotfolder, etc...)</summary>
        Dim Trigger As String
        ''' <summary>Optional short text to describe this trigger</summary>
        Dim Label As String
        Dim Data As String
        Dim orgData As String
        Dim xPos As Single
        Dim yPos As Single
    End Structure

    Friend Enum enumArchiveBitOption
        ArchiveBitOn
        ArchiveBitOff
    End Enum

    ''' <summary>
    ''' None is explicitly 0 and the remaining members follow as 1 to 4.
    ''' </summary>
    Friend Enum enumDebugLogging
        None = 0
        All
        System
        Pairing
        Pooling
    End Enum

    ''' <summary>
    ''' clsWorkflow starts both Enabled and EnabledOrg at eEnabled.
    ''' </summary>
    Friend Enum enumEnabled
        eDisabled
        eEnabled
        eStandby
        eSeparator
        eGroup
        eSubgroup
        eNewSeparator
    End Enum

    Friend Enum enumFileOrder
        OldestFirst
        NewestFirst
        SmallestFirst
        BiggestFirst
        FilenameAZ
        FilenameZA
    End Enum

    Friend Enum enumPairedFailOption
        optionDisable
        optionStop
        optionRestart
    End Enum

    Friend Enum enumRejectedOption
        Skip
        Remove
        Move
    End Enum

    Friend Enum enumTimestamp
        CreationDate
        ModificationDate
    End Enum

    Friend Enum enumTimestampOption
        Exact
        Before
        After
    End Enum

    ''' <summary>
    ''' Values follow declaration order from eScheduled = 0 to eSecureFTPfolder = 13, so reordering
    ''' members changes which number each name has; new workflows start as eScheduled.
    ''' </summary>
    Friend Enum enumTrigger
        eScheduled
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
        eDirectory
        eFTPfolder
        eSecureFTPfolder
    End Enum

    ''' <summary>
    ''' The colStatus level of a WEB_MONITOR row (Log2WEB); 0 stays for debug and other lines.
    ''' </summary>
    Friend Enum LogLevel
        eINFO = 1
        eWARNING = 2
        eERROR = 3
        eSYS_INFO = 4
        eSYS_WARNING = 5
        eSYS_ERROR = 6
    End Enum

    Friend Enum enumTriggerType
        eNormal
        eStartup
        eFixed
        eTime
        eDate
        eDateTime
        eShutdown
    End Enum

End Module

''' <summary>
''' Holds a found file's timestamp and size together with when it was first seen, under the
''' reference in myKey.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Friend Class clsFileTimestamp
    ''' <summary>Date/Time the file is found</summary>
    Public fileFound As DateTime

    ''' <summary>Date/Time of the timestamp of the file</summary>
    Public fileTimestamp As DateTime

    ''' <summary>Size of the file in bytes</summary>
    Public fileSize As Long

    ''' <summary>File reference</summary>
    Public myKey As String = ""

    ''' <summary>
    ''' Starts True, and the constructor leaves it that way.
    ''' </summary>
    Public doUpdate As Boolean = True

    ''' <summary>
    ''' fileFound is set from the local clock at construction time, not from the file; the other
    ''' three fields come straight from the arguments.
    ''' </summary>
    Public Sub New(ByVal _timestamp As DateTime, ByVal _filesize As Long, ByVal _key As String)

        fileFound = DateTime.Now
        fileTimestamp = _timestamp
        fileSize = _filesize
        myKey = _key

    End Sub

End Class

''' <summary>
''' Variables for display/editing of the workflow data
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Friend Class clsWorkflow
    ''' <summary>Unique hash of the workflow</summary>
    Public Index As String
    ''' <summary>Unique Pairing Hash</summary>
    Public PairingHash As String
    ''' <summary>Unique Pairing Hash data</summary>
    Public PairingHashString As String
    ''' <summary>Pairing Reset</summary>
    Public PairingDoReset As Boolean
    ''' <summary>Abort commands and then also the workflow</summary>
    Public AbortCommands As Boolean
    ''' <summary>Option if the archive bit should be checked</summary>
    Public ArchiveBitOption As enumArchiveBitOption
    Public AutoLog As Boolean

    ''' <summary>holds the calendar object for defining dates on which to run the tasks</summary>
    Public Calendar As Pabo.Calendar.MonthCalendar
    ''' <summary>index of the choosen Calendar entry</summary>
    ''' <remarks>
    ''' 0 = no running plan in place
    ''' </remarks>
    Public CalendarIndex As Integer
    ''' <summary>
    ''' New workflows start with CalendarRUN True and CalendarIndex 0, which means no running plan
    ''' is in place.
    ''' </summary>
    Public CalendarRUN As Boolean

    Public CommandIndex As Integer
    ''' <summary>
    ''' The constructor always sizes this to one element (index 0) while CommandsCounter starts at
    ''' 0.
    ''' </summary>
    Public Commands() As CommandType
    Public CommandsCounter As Integer
    Public CommentConnections As String
    ''' <summary>
    ''' Comments and Triggers start as Nothing, so code must check them before indexing or reading
    ''' their length.
    ''' </summary>
    Public Comments() As CommentType
    ''' <summary>Current file number that needs to be processed via this workflow</summary>
    Public CurrentFile As Integer
    ''' <summary>Filter to be used to search files that are processed via this workflow</summary>
    Public DOSfilter As String
    Public Description As String
    Public DirectoryTrigger As Boolean

    ''' <summary>
    ''' New workflows set both this and EnabledOrg to eEnabled.
    ''' </summary>
    Public Enabled As enumEnabled
    Public EnabledOrg As enumEnabled
    Public ErrorCounter As Integer
    Public EventTimer As DateTime
    Public FileListCount As Integer
    Public FileQueue As DataTable
    Public FileSortOrder As enumFileOrder

    ''' <summary>
    ''' The timestamp filter is off by default; its defaults are CreationDate, Before and an empty
    ''' Timestamp.
    ''' </summary>
    Public UseTimestamp As Boolean
    Public TimestampType As enumTimestamp
    Public TimestampOption As enumTimestampOption
    Public Timestamp As String
    Public Fixed As String
    Public FunctionValue As String
    Public GroupIndex As String
    Public HeaderIndex As String
    Public ID As String
    Public IncludeHiddenFiles As Boolean
    Public IncludeSubdir As Boolean
    Public InputFilter As String
    Public InputFilterOrg As String
    Public Instance As String
    ''' <summary>
    ''' Interval and IntervalOrg are strings defaulting to "20", while StableTimer is an Integer
    ''' also defaulting to 20.
    ''' </summary>
    Public Interval As String
    Public IntervalOrg As String
    Public LastRun As String
    ''' <summary>
    ''' Name of this workflow
    ''' </summary>
    Public Name As String

    Public OnError As Boolean
    Public OnErrorCommandIndex As Integer
    Public OnErrorWorkflow As String

    Public ParentScanner As String

    Public ProcessLockedFiles As Boolean
    Public Processed As Integer
    ''' <summary>Real File List Count of the files to process</summary>
    Public RealFileListCount As Integer

    ''' <summary>Only pick a file when this filter is not present</summary>
    Public RejectFilter As String
    Public RejectFilterOrg As String
    Public RejectedDirectory As String
    Public RejectedOption As enumRejectedOption

    Public Reschedule As String
    Public RescheduleID As Integer

    ''' <summary>
    ''' one character per day, 1 = run on this day, 0 = do not run on that day
    ''' </summary>
    Public RunDays As String

    ''' <summary>
    ''' one character per hour, 1 = run on this hour, 0 = do not run on that hour
    ''' </summary>
    Public RunTime As String

    Public Runnable As Boolean
    Public ScanDirectory As String
    Public ScanDirectoryOrg As String
    Public ScriptInfo As String
    Public SingleFileHandling As Boolean
    Public AutoTouch As Boolean
    Public StableTimer As Integer
    Public StartTime As DateTime
    Public StopOnError As Integer

    ''' <summary>
    ''' An Integer that defaults to -1, paired with TrackingGroup "[Disabled]" and TrackingStep "0".
    ''' </summary>
    Public TrackingEnabled As Integer
    Public TrackingFlow As String
    Public TrackingGroup As String
    Public TrackingStep As String
    Public TrackingTotalSteps As Integer
    Public TrackingReportingOnly As Boolean

    Public Trigger As enumTrigger
    Public TriggerStatus As Boolean
    Public TriggerType As enumTriggerType
    Public TriggerTypeOrg As enumTriggerType
    Public Triggers() As TriggerType
    Public UpperIndex As Integer
    Public UseArchiveBit As Boolean
    Public WorkflowConnections As String
    Public WorkflowDiagram As String

    ''' <summary>Element to define a given workflow could run the next time (to prevent it to run in parallel)</summary>
    Public canRun As Boolean
    ''' <summary>On which color need to be used for the tasks</summary>
    Public colorInfo As String

    Public isExpanded As Boolean
    Public isPaired As Boolean
    Public isPlaced As Boolean
    Public isShared As Boolean
    Public newName As String
    Public poolingRunOnce As Boolean

    Public rootX As Integer
    Public rootY As Integer

    Public NoPairing As Boolean

    Public DisableQueueInfoUpdate As Boolean

    ''' <summary>
    ''' The constructor gives each workflow its own new Collection, so instances never share this
    ''' list.
    ''' </summary>
    Public FileStableTimeInfo As Microsoft.VisualBasic.Collection

    Public HotFolderType As String
    Public RecordsetHandle As String
    Public RecordsetHotfolderColumn As String
    Public QueryHandle As String
    Public QueryHotfolderQuery As String
    Public QueryHotfolderColumn As String

    Public WorkflowCreatedBy As String
    Public WorkflowDate As String
    Public WorkflowDescription As String
    Public WorkflowChanges As String

    ''' <summary>
    ''' Create a new unique id for this workflow
    ''' </summary>
    Public Sub NewIndex()
        ' Replaces the Index assigned at construction with a freshly generated one.
        Index = GenerateUniqueIndex()
    End Sub

    ''' <summary>
    ''' Create a new unique id for a workflow
    ''' </summary>
    Public Sub New()
        'Create a new unique id for a workflow
        Index = GenerateUniqueIndex()

        'Prepare default values
        PairingHash = ""
        PairingHashString = ""
        PairingDoReset = False
        AbortCommands = False
        ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn
        AutoLog = False
        CalendarIndex = 0
        CalendarRUN = True
        CommandIndex = 0
        CommandsCounter = 0
        CommentConnections = ""
        Comments = Nothing
        CurrentFile = 0
        DOSfilter = "*"
        Description = ""
        DirectoryTrigger = False
        Enabled = enumEnabled.eEnabled
        EnabledOrg = enumEnabled.eEnabled
        ErrorCounter = 0
        FileListCount = 0
        FileSortOrder = enumFileOrder.OldestFirst
        UseTimestamp = False
        TimestampType = enumTimestamp.CreationDate
        TimestampOption = enumTimestampOption.Before
        Timestamp = ""
        Fixed = "111111111111"
        FunctionValue = ""
        GroupIndex = "-2"
        HeaderIndex = ""
        ID = ""
        IncludeHiddenFiles = False
        IncludeSubdir = False
        InputFilter = "."
        InputFilterOrg = ""
        Instance = ""
        Interval = "20"
        IntervalOrg = "20"
        LastRun = ""
        Name = ""
        OnError = False
        OnErrorCommandIndex = 0
        OnErrorWorkflow = "None"
        ParentScanner = "-2"
        ProcessLockedFiles = False
        Processed = 0
        RealFileListCount = 0
        RejectFilter = ""
        RejectFilterOrg = ""
        RejectedDirectory = ""
        RejectedOption = enumRejectedOption.Skip
        Reschedule = ""
        RescheduleID = 0
        RunDays = "1111111"
        RunTime = "111111111111111111111111"
        Runnable = False
        ScanDirectory = ""
        ScanDirectoryOrg = ""
        ScriptInfo = ""
        SingleFileHandling = False
        AutoTouch = False
        StableTimer = 20
        StopOnError = 0
        TrackingEnabled = -1
        TrackingFlow = ""
        TrackingGroup = "[Disabled]"
        TrackingStep = "0"
        TrackingTotalSteps = 0
        TrackingReportingOnly = False
        Trigger = enumTrigger.eScheduled
        TriggerStatus = False
        TriggerType = enumTriggerType.eNormal
        TriggerTypeOrg = enumTriggerType.eNormal
        Triggers = Nothing
        UpperIndex = 1
        UseArchiveBit = False
        WorkflowConnections = ""
        WorkflowDiagram = ""

        canRun = True
        colorInfo = ""
        isExpanded = True
        isPaired = False
        isPlaced = False
        isShared = False
        newName = ""
        rootX = 4
        rootY = 8

        NoPairing = False

        DisableQueueInfoUpdate = False

        FileStableTimeInfo = New Microsoft.VisualBasic.Collection

        HotFolderType = "Default"
        RecordsetHandle = ""
        RecordsetHotfolderColumn = ""
        QueryHandle = ""
        QueryHotfolderQuery = ""
        QueryHotfolderColumn = ""

        WorkflowCreatedBy = ""
        WorkflowDate = ""
        WorkflowDescription = ""
        WorkflowChanges = ""

        ' After construction Commands is never Nothing, unlike Comments and Triggers.
        ReDim Commands(0)
    End Sub
End Class
