' Reads an encrypted, INI-style configuration file and fills either the program's global settings
' and lists or caller-supplied collections from it. ConfigurationLoad decrypts the whole file and
' checks that the first line begins with a semicolon. It then walks the lines once, tracking the
' current [section]: CONFIGURATION holds global, shared or variable settings depending on the load
' mode, DATABASES holds connection presets, GROUPS holds workflow group entries, and every other
' section name is one workflow. A workflow is built up over many lines in one clsWorkflow object
' that a DESCRIPTION line starts and an ENABLED line finishes and stores. Where results go depends
' on whether destCollection was passed, on bShared, and on whether bRunNowRestart is empty; a GUI
' load finally lets a few registry values override what the file set.
Option Explicit On

Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.ServiceProcess
Imports ActiproSoftware.SyntaxEditor
Imports GemBox.Spreadsheet
Imports System.Data.SqlClient
Imports Amazon.S3
Imports Amazon.S3.Model

Partial Module modCommonAll
    ''' <summary>
    ''' Loads one configuration file in a single pass. Passing destCollection switches to daemon
    ''' mode: workflows and groups go into destCollection instead of gWorkflows, and GUI-only
    ''' settings and database presets are skipped. bShared marks the file as the shared
    ''' configuration, which changes which CONFIGURATION keys apply and tags presets and workflows
    ''' as shared. destInstance is stamped on every workflow built here. destVariables, when given
    ''' in a non-GUI or restart load of a non-shared file, receives that file's user-defined
    ''' variables.
    ''' </summary>
    Friend Sub ConfigurationLoad( _
        ByVal strConfigFile As String, ByVal bShared As Boolean, ByVal destInstance As String, _
        Optional ByRef destCollection As Collection = Nothing, _
    Optional ByVal destVariables As Collection = Nothing)
        ' Holds each raw line first and is then reassigned to only the value part after the first
        ' '=', so every branch below reads the value from here.
        Dim strLine As String = ""
        ' Upper-cased key of the current line; the outer error handler also writes it to the event
        ' log, so a failed load names the key that was being parsed.
        Dim strData As String = ""
        ' Workflow being assembled; it persists across lines and is replaced only when a
        ' DESCRIPTION key arrives, so keys of one workflow section all land on the same object.
        Dim oWorkflow As New clsWorkflow
        Dim strWorkflowName As String = ""
        ' Despite its name, this counts comment slots: it starts at 1 for each workflow and goes
        ' up by one per COMMENT line.
        Dim cmdCount As Integer
        ' One more than the number of extra triggers stored so far, so the next trigger goes into
        ' slot triggerCount - 1.
        Dim triggerCount As Integer
        Dim addGUIworkflow As Boolean
        ' Set by a TIME or FILE trigger line and cleared by DESCRIPTION and by each stored
        ' EXTRATRIGGER; if it is still set when ENABLED is reached, the workflow's trigger array
        ' is dropped.
        Dim bScheduleDividerFound As Boolean
        ' Reused holder for variable groups; each VARIABLEGROUP line replaces it with a new object
        ' before it is added to gVarGroups.
        Dim oGroup As New clsGroups

        ' Any exception not caught by an inner handler ends the whole load here and is logged, and
        ' every collection keeps whatever was added before the failing line.
        Try
            ' The desktop is only the file browser's starting folder; if it cannot be resolved the
            ' error is ignored and loading carries on.
            Try
                ' initilaize config directory path for filebrowser
                gLastUsedPath = Microsoft.VisualBasic.FileIO.SpecialDirectories.Desktop
            Catch ex As Exception

            End Try

            ' initialize validation server option (read from registry)
            Dim registryValue As Object

            ' determine if workflows are loaded for the daemons or the GUI
            addGUIworkflow = True
            ' Passing destCollection is what makes this a daemon load, and that single flag later
            ' decides where workflows go and whether GUI-only settings are read.
            If destCollection IsNot Nothing Then addGUIworkflow = False

            ' if file does not exist then exit
            If Not FileExists(strConfigFile) Then Exit Sub

            ' read configuration
            Dim strConfig() As String = Split(GetDecrypted(strConfigFile), vbCrLf)

            ' check if decryption was successful
            If Not strConfig(0).StartsWith(";") Then
                ' The decrypted text must begin with a ';' header line. An empty or unreadable
                ' result fails this test, so the load stops here before any global state is
                ' touched.
                Call LogEvent(">>> ERROR_ConfigurationLoad: Configuration could not be decrypted!", EventLogEntryType.Error)
                Exit Sub
            End If

            ' parse configuration file
            For Each strLine In strConfig

                ' The file's save stamp and last-write time are kept only for the main, non-shared
                ' file; the check runs on every line but only '; CFG' lines match.
                If Not bShared Then
                    If strLine.StartsWith("; CFG") Then
                        ' The pattern skips '; CFGV' plus one more character and a space, then
                        ' keeps the rest. For example, '; CFGV2 saved' yields 'saved'. A '; CFG'
                        ' line that does not fit the pattern is stored whole, because
                        ' Regex.Replace returns its input unchanged when nothing matches.
                        gConfiguration.ConfigSaveTimestamp = System.Text.RegularExpressions.Regex.Replace(strLine, "^; CFGV. (.+)", "$1")
                        ' Formatted without a culture argument, so the month abbreviation follows
                        ' the current culture of the running process.
                        gConfiguration.ConfigLastWriteTimestamp = (New FileInfo(strConfigFile)).LastWriteTime.ToString("dd-MMM-yyyy HH:mm:ss")
                    End If
                End If

                ' check for section
                If System.Text.RegularExpressions.Regex.IsMatch(strLine, "^\[") Then
                    ' '[Orders]' becomes 'Orders'. A line that starts with '[' but lacks the
                    ' closing ']' is taken as a section name in full. The line itself carries no
                    ' data, so the loop moves on.
                    strWorkflowName = System.Text.RegularExpressions.Regex.Replace(strLine, "^\[(.+)\]$", "$1")
                    Continue For
                End If

                ' check for data values
                If strWorkflowName <> "" Then
                    ' Lines before the first section are skipped because no section name is set
                    ' yet. Inside a section, lines starting with an apostrophe, a semicolon or a
                    ' space are comments, so an indented key is ignored as well.
                    If System.Text.RegularExpressions.Regex.IsMatch(strLine, "^'|^;|^ ") Then ' ignore comments  
                    Else
                        ' The key stops at the first '=', so 'Interval=30' gives key 'INTERVAL'
                        ' and value '30', and 'A=b=c' gives key 'A' and value 'b=c'. A line
                        ' without '=' does not match, so key and value both become the whole line,
                        ' the key upper-cased.
                        strData = System.Text.RegularExpressions.Regex.Replace(strLine, "^([^=]+)=(.*)", "$1").ToUpper()
                        strLine = System.Text.RegularExpressions.Regex.Replace(strLine, "^([^=]+)=(.*)", "$2")

                        ' Section names are compared exactly as written between the brackets; any
                        ' name other than the three fixed ones is treated as a workflow name.
                        Select Case strWorkflowName

                            ' ############################
                            ' SECTION: CONFIGURATION
                            ' ############################

                            Case "CONFIGURATION"

                                ' handle configuration settings
                                ' **************************************************
                                ' NOTE: if REMOVED from configuration then setting 
                                '       ALSO needs to be reset to DEFAULT here !!!
                                ' **************************************************

                                If bShared = False And addGUIworkflow = True And bRunNowRestart = "" Then
                                    ' This block runs only for a full GUI load of the main file
                                    ' with no run-now or restart workflow pending. Every other
                                    ' mode falls to the Else branch below, which handles only
                                    ' variables for a non-shared file, or only the shared settings
                                    ' for a shared GUI load.
                                    Select Case strData

                                        ' An empty version part is stored as '0' so the three
                                        ' version fields always hold a value.
                                        Case "MAJOR" : If strLine = "" Then strLine = "0"
                                            gConfiguration.MajorVersion = strLine
                                        Case "MINOR" : If strLine = "" Then strLine = "0"
                                            gConfiguration.MinorVersion = strLine
                                        Case "REVISION" : If strLine = "" Then strLine = "0"
                                            gConfiguration.RevisionVersion = strLine

                                        Case "FILESCANTITLE" : gConfiguration.Title = strLine
                                        ' CBool accepts 'True', 'False' and numeric text, where
                                        ' any nonzero number is True. An empty or other value
                                        ' throws, which reaches the outer handler and stops the
                                        ' rest of the file from loading; every CBool and Parse
                                        ' call in this routine that lacks its own Try behaves the
                                        ' same way.
                                        Case "RESTARTCONFIRMATION" : gConfiguration.RestartConfirmation = CBool(strLine)
                                        Case "RESTARTCONFIRMATIONMESSAGE" : gConfiguration.RestartConfirmationMessage = strLine

                                        Case "DEBUGLOGGINGLEVEL"
                                            ' Names are matched case-sensitively, so 'all' or an
                                            ' unknown name both fall through to None.
                                            Select Case strLine
                                                Case "None" : gConfiguration.DebugLoggingLevel = enumDebugLogging.None
                                                Case "All" : gConfiguration.DebugLoggingLevel = enumDebugLogging.All
                                                Case "System" : gConfiguration.DebugLoggingLevel = enumDebugLogging.System
                                                Case "Pairing" : gConfiguration.DebugLoggingLevel = enumDebugLogging.Pairing
                                                Case "Pooling" : gConfiguration.DebugLoggingLevel = enumDebugLogging.Pooling
                                                Case Else : gConfiguration.DebugLoggingLevel = enumDebugLogging.None
                                            End Select

                                        Case "MONITORTHREAD" : gConfiguration.MonitorDaemon = CBool(strLine)
                                        ' Integer.Parse needs plain digits; an empty value throws
                                        ' and ends the load like a failed CBool.
                                        Case "MONITORTHREADDELAY" : gConfiguration.MonitorDaemonDelay = Integer.Parse(strLine)
                                        Case "BACKGROUNDLOGGING" : gConfiguration.BackgroundLogging = CBool(strLine)
                                        ' Kept as the raw text from the file; no conversion is
                                        ' done here.
                                        Case "BACKGROUNDLOGGINGBUFFER" : gConfiguration.BackgroundLoggingBuffer = strLine

                                        Case "ENABLELOGGING" : gConfiguration.EnableLogging = CBool(strLine)
                                        Case "AUTOLOGINTERNALCOMMANDS" : gConfiguration.AutoLogInternal = CBool(strLine)

                                        Case "VERBOSELOGGING" : gConfiguration.VerboseLogging = CBool(strLine)
                                        Case "MONITORWARNING" : gConfiguration.MonitorWarning = CBool(strLine)
                                        Case "MONITORERROR" : gConfiguration.MonitorError = CBool(strLine)
                                        Case "PROCESSREADONLYFILES" : gConfiguration.ProcesReadOnly = CBool(strLine)
                                        Case "SHOWUNSTABLEMESSAGES" : gConfiguration.ShowUnstableMessages = CBool(strLine)
                                        Case "AUTOTRACKING" : gConfiguration.AutoTracking = CBool(strLine)

                                        ' automatic crash recovery
                                        Case "ACR"
                                            ' Only the on/off switch is set here; the conditions
                                            ' come from separate ACRTRIGGER lines.
                                            gConfiguration.AutomaticCrashRecovery = CBool(strLine)
                                        Case "ACRTRIGGER"
                                            Dim oACR As clsACRlist = New clsACRlist
                                            ' Each ACRTRIGGER line must hold at least a trigger
                                            ' and a description separated by MASTER_SEP_2; with a
                                            ' single field the index into element 1 throws and
                                            ' ends the load.
                                            Dim strACR() As String = Split(strLine, MASTER_SEP_2)
                                            oACR.varTrigger = strACR(0)
                                            oACR.varDescription = strACR(1)

                                            ' add the trigger
                                            gACRlist.Add(oACR)

                                        ' handle log settings
                                        Case "LOG2DATABASE" : gConfiguration.Log2Database = CBool(strLine)
                                        Case "LOGTABLE" : gConfiguration.LogTable = strLine
                                        Case "LOGQUERYTABLE" : gConfiguration.LogQueryTable = strLine

                                        Case "LOGERRORS" : gConfiguration.LogErrors = CBool(strLine)
                                        Case "LOGQUERIES" : gConfiguration.LogQueries = CBool(strLine)
                                        Case "DISABLEALLLOG" : gConfiguration.DisableAllLog = CBool(strLine)

                                        ' handle filter case sensitivity settings
                                        Case "FILTERCASE" : gConfiguration.FiltersNotCaseSensitive = CBool(strLine)

                                        ' handle credentials
                                        Case "CREDENTIAL"
                                            ' fields: UNCpath, driveletter, username, password, description, daemons, remotecontrol, enabled (separated by MASTER_SEP_2)
                                            Dim strTmp() As String = Split(strLine & MASTER_SEP_2 & MASTER_SEP_2, MASTER_SEP_2)
                                            ' Two empty fields are appended before splitting, and
                                            ' the array is then fixed at eight elements. For
                                            ' example, a five-field line splits into seven parts,
                                            ' and ReDim adds an eighth that is Nothing. Nothing
                                            ' compares equal to "" in these tests, so missing
                                            ' trailing fields count as empty. Fields beyond the
                                            ' eighth are cut off.
                                            ReDim Preserve strTmp(7)

                                            Dim oCredential As clsCredential = New clsCredential
                                            oCredential.colUNCpath = strTmp(0)
                                            oCredential.colDriveLetter = strTmp(1)
                                            oCredential.colUsername = strTmp(2)
                                            oCredential.colPassword = strTmp(3)
                                            oCredential.colDescription = strTmp(4)
                                            ' An empty daemons field leaves colDaemons at whatever
                                            ' clsCredential starts it with.
                                            If strTmp(5) <> "" Then oCredential.colDaemons = strTmp(5)

                                            ' 'ALL' (any case) is expanded into an explicit list
                                            ' of daemon numbers with a trailing comma. With
                                            ' gInfo.NumDaemons = 3 it becomes '1,2,3,', and with
                                            ' zero daemons it becomes empty.
                                            If oCredential.colDaemons.ToUpper = "ALL" Then
                                                ' handle "ALL"
                                                oCredential.colDaemons = ""
                                                For cnt As Integer = 1 To gInfo.NumDaemons
                                                    oCredential.colDaemons &= cnt.ToString & ","
                                                Next
                                            End If

                                            ' Empty flag fields keep the object's defaults, while
                                            ' a non-empty value must be CBool-convertible or the
                                            ' load stops.
                                            If strTmp(6) <> "" Then oCredential.colRemoteControl = CBool(strTmp(6))
                                            If strTmp(7) <> "" Then oCredential.colEnabled = CBool(strTmp(7))

                                            ' add the credential
                                            gCredentials.Add(oCredential)

                                        Case "USERDEFINEDVARIABLE"
                                            ' Variables are not reloaded while a run-now or
                                            ' restart workflow is pending, so the values already
                                            ' in memory stay untouched.
                                            If bRunNowRestart = "" Then
                                                ' - varname
                                                ' - varvalue
                                                ' - vargroup
                                                ' - varreadonly
                                                ' - vardescription
                                                ' - varlastupdate
                                                Dim ovariables() As String = Split(strLine, MASTER_SEP_2)
                                                ' Fields are split by MASTER_SEP_2 in the order
                                                ' listed above. At least five must be present,
                                                ' because fields 0 to 4 are read without a length
                                                ' check.
                                                Dim oVariable = New clsVariable

                                                oVariable.varName = ovariables(0)
                                                oVariable.varValue = ovariables(1)
                                                ' Group names are stored upper-cased, and a blank or
                                                ' all-space group becomes 'DEFAULT', so lookups by
                                                ' group always find a non-empty name.
                                                oVariable.varGroup = ovariables(2).ToUpper
                                                If oVariable.varGroup.Trim = "" Then oVariable.varGroup = "DEFAULT"
                                                oVariable.varReadOnly = CBool(ovariables(3))
                                                oVariable.varDescription = ovariables(4)
                                                If ovariables.Length >= 6 Then
                                                    Try
                                                        ' The stamp is tried first with a numeric month
                                                        ' ('dd-MM-yyyy HH:mm:ss') and then with an
                                                        ' abbreviated month name, both under the invariant
                                                        ' culture. If both fail, varLastUpdate keeps its
                                                        ' default and loading continues.
                                                        oVariable.varLastUpdate = Date.ParseExact(ovariables(5), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                                    Catch ex As Exception
                                                        Try
                                                            oVariable.varLastUpdate = Date.ParseExact(ovariables(5), "dd-MMM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                                        Catch ex2 As Exception
                                                            ' error
                                                        End Try
                                                    End Try
                                                End If
                                                ' The hidden flag is optional and only read from a
                                                ' seventh field. If that field is not convertible,
                                                ' the variable is treated as visible instead of
                                                ' aborting the load.
                                                Try : If ovariables.Length >= 7 Then oVariable.varHidden = CBool(ovariables(6))
                                                Catch ex As Exception : oVariable.varHidden = False
                                                End Try

                                                Try
                                                    ' Keyed by variable name. A second line with a name
                                                    ' already present (Collection keys ignore case)
                                                    ' makes Add throw; that error is swallowed, so the
                                                    ' first definition in the file wins.
                                                    gVariables.Add(oVariable, oVariable.varName)
                                                Catch ex As Exception
                                                    ' ignore variables when loading
                                                    ' if there were duplicate entries in config file
                                                End Try
                                            End If
                                    End Select

                                Else
                                    ' This branch covers daemon loads, restart loads and
                                    ' shared-file loads. A non-shared file contributes only
                                    ' user-defined variables to destVariables here, while a shared
                                    ' file contributes the shared settings, but only in a GUI
                                    ' load.
                                    If Not bShared Then
                                        ' process variables for the destination collection
                                        If Not destVariables Is Nothing Then
                                            ' In this mode all other CONFIGURATION keys of the
                                            ' main file are ignored; only variables are copied,
                                            ' and only when the caller supplied a collection for
                                            ' them.
                                            If strData = "USERDEFINEDVARIABLE" Then
                                                If bRunNowRestart = "" Then
                                                    ' - varname
                                                    ' - varvalue
                                                    ' - vargroup
                                                    ' - varreadonly
                                                    ' - vardescription
                                                    ' - varlastupdate
                                                    Dim ovariables() As String = Split(strLine, MASTER_SEP_2)
                                                    Dim oVariable = New clsVariable

                                                    oVariable.varName = ovariables(0)
                                                    oVariable.varValue = ovariables(1)
                                                    oVariable.varGroup = ovariables(2).ToUpper
                                                    If oVariable.varGroup.Trim = "" Then oVariable.varGroup = "DEFAULT"
                                                    oVariable.varReadOnly = CBool(ovariables(3))
                                                    oVariable.varDescription = ovariables(4)
                                                    If ovariables.Length >= 6 Then
                                                        Try
                                                            oVariable.varLastUpdate = Date.ParseExact(ovariables(5), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                                        Catch ex As Exception
                                                            Try
                                                                oVariable.varLastUpdate = Date.ParseExact(ovariables(5), "dd-MMM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                                            Catch ex2 As Exception
                                                                ' error
                                                            End Try
                                                        End Try
                                                    End If
                                                    Try : If ovariables.Length >= 7 Then oVariable.varHidden = CBool(ovariables(6))
                                                    Catch ex As Exception : oVariable.varHidden = False
                                                    End Try

                                                    ' Unlike the global load, this Add is not wrapped,
                                                    ' so a duplicate variable name reaches the outer
                                                    ' handler and ends the whole load.
                                                    destVariables.Add(oVariable, oVariable.varName)
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' process shared configuration
                                        If addGUIworkflow = True Then
                                            ' Settings from the shared file write into the same
                                            ' gConfiguration object as the main file's settings,
                                            ' so whichever file loads later wins for any key both
                                            ' files set.
                                            Select Case strData
                                                ' handle hide 'Unregistered Plugin(s)' option
                                                Case "HIDEUNREGISTEREDPLUGINS" : gConfiguration.HideUnregisteredPlugins = CBool(strLine)
                                                ' handle tracking level
                                                Case "TRACKING" : gConfiguration.Tracking = CBool(strLine)
                                                ' handle validation
                                                Case "VALIDATION" : gConfiguration.Validation = CBool(strLine)
                                                Case "VALIDATIONIGNORELIST" : gConfiguration.ValidationIgnoreList = strLine
                                                ' handle remote servers
                                                Case "VALIDATIONSERVEROPTION"
                                                    ' This value, together with the remote login server
                                                    ' name and port, can be overridden after parsing by
                                                    ' the registry values read at the end of a GUI load.
                                                    gConfiguration.ValidationOption = strLine
                                                Case "REMOTELOGINSERVERNAME" : gConfiguration.RemoteLoginServerName = strLine
                                                Case "REMOTELOGINSERVERPORT" : gConfiguration.RemoteLoginServerPort = strLine
                                                ' handle maintenance settings
                                                Case "AUTOSTARTSERVICES" : If strLine <> "" Then gConfiguration.AutoStartServices = CBool(strLine)
                                                ' An empty value keeps the current log directory, so
                                                ' a blank line in the file cannot clear a working
                                                ' path.
                                                Case "LOGDIRECTORY" : If strLine <> "" Then gConfiguration.LogDirectory = strLine
                                                Case "AUTOBACKUP" : gConfiguration.AutoBackup = CBool(strLine)
                                                Case "LOGPOOLACTIVITY" : gConfiguration.LogPoolActivity = CBool(strLine)
                                                Case "BACKUPDIRECTORY" : gConfiguration.BackupDirectory = strLine
                                                Case "BACKUPGENERATIONS"
                                                    ' An empty generation count defaults to 10;
                                                    ' otherwise it must parse as a Short, between -32768
                                                    ' and 32767, or the load stops.
                                                    If strLine = "" Then strLine = "10"
                                                    gConfiguration.BackupGenerations = Short.Parse(strLine)
                                                ' handle workflow screen settings
                                                Case "SHOWCOMMANDIDENTIFIERS" : gConfiguration.ShowCommandIdentifier = CBool(strLine)
                                                Case "AUTOSIZEWORKFLOWCOLUMN" : gConfiguration.AutosizeWorkflowColumn = CBool(strLine)
                                                Case "SYSLOGDAEMONPORT" : gConfiguration.SyslogDaemonPort = strLine
                                                Case "GRIDLINES" : gConfiguration.GridLines = strLine
                                                Case "PLUGINLATEBINDING" : gConfiguration.PluginLateBinding = CBool(strLine)
                                                Case "DEFAULTMONITORVIEW" : gConfiguration.DefaultMonitorView = strLine
                                                Case "SHOWDAEMONTABSTATUS" : gConfiguration.ShowDaemonTabStatus = CBool(strLine)
                                                Case "INCLUDETRIGGERSTATUS" : gConfiguration.ShowTriggerTabStatus = CBool(strLine)
                                                Case "MAINFONT" : gConfiguration.MainFont = strLine
                                                Case "GROUPSTATE" : gConfiguration.GroupState = strLine
                                                ' handle pairing settings
                                                Case "PAIRING" : gConfiguration.Pairing = CBool(strLine)
                                                Case "PAIREDDAEMONS" : gConfiguration.PairedDaemons = strLine
                                                Case "PAIREDHASHINGTABLE" : gConfiguration.PairedHashingTable = strLine
                                                Case "PAIREDPARTNERTABLE" : gConfiguration.PairedPartnerTable = strLine
                                                Case "PAIREDFAILOPTION"
                                                    ' The value is compared with the enum member names,
                                                    ' so it must read exactly like 'optionStop'.
                                                    ' Anything else leaves the previous fail option in
                                                    ' place.
                                                    Select Case strLine
                                                        Case enumPairedFailOption.optionDisable.ToString : gConfiguration.PairedFailOption = enumPairedFailOption.optionDisable
                                                        Case enumPairedFailOption.optionStop.ToString : gConfiguration.PairedFailOption = enumPairedFailOption.optionStop
                                                        Case enumPairedFailOption.optionRestart.ToString : gConfiguration.PairedFailOption = enumPairedFailOption.optionRestart
                                                    End Select
                                                ' Parsed as a Short with no default, so an empty
                                                ' value ends the load.
                                                Case "PAIREDRESTARTDELAY" : gConfiguration.PairedRestartDelay = Short.Parse(strLine)
                                                Case "VARIABLEGROUP"
                                                    ' vargroup MASTER_SEP_2 description
                                                    Dim ovariables() As String = Split(strLine, MASTER_SEP_2)
                                                    ' A fresh object per line, added without a key, so
                                                    ' repeated group names are all kept in gVarGroups.
                                                    ' Each line needs a name and a description field.
                                                    oGroup = New clsGroups

                                                    oGroup.varName = ovariables(0).ToUpper
                                                    oGroup.varDescription = ovariables(1)

                                                    ' add the group 
                                                    gVarGroups.Add(oGroup)
                                                Case "MAILSERVER1NAME" : gConfiguration.MailServer1Name = strLine
                                                Case "MAILSERVER1PORT" : gConfiguration.MailServer1Port = strLine
                                                Case "MAILSERVER1USERNAME" : gConfiguration.MailServer1Username = strLine
                                                ' Only the mail password is stored encrypted in the
                                                ' file; it is decrypted with psDecrypt before being
                                                ' kept, while the other mail fields are stored as
                                                ' plain text.
                                                Case "MAILSERVER1PASSWORD" : gConfiguration.MailServer1Password = psDecrypt(strLine, "CONFIG_KEY_PLACEHOLDER")
                                                Case "MAILSERVER1TIMEOUT" : gConfiguration.MailServer1Timeout = strLine
                                                Case "MAILSERVER1SSL" : gConfiguration.MailServer1SSL = strLine

                                                ' handle credentials
                                                Case "CREDENTIAL"
                                                    ' fields: UNCpath, driveletter, username, password, description, daemons, remotecontrol, enabled (separated by MASTER_SEP_2)
                                                    Dim strTmp() As String = Split(strLine & MASTER_SEP_2 & MASTER_SEP_2, MASTER_SEP_2)

                                                    ' Padded to eight as on the non-shared path, so a line
                                                    ' missing trailing fields leaves them empty.
                                                    ReDim Preserve strTmp(7)
                                                    ' Shared credentials are parsed exactly like the
                                                    ' main file's ones and go into the same gCredentials
                                                    ' list, so nothing in the list marks which file a
                                                    ' credential came from.
                                                    Dim oCredential As clsCredential = New clsCredential
                                                    oCredential.colUNCpath = strTmp(0)
                                                    oCredential.colDriveLetter = strTmp(1)
                                                    oCredential.colUsername = strTmp(2)
                                                    oCredential.colPassword = strTmp(3)
                                                    oCredential.colDescription = strTmp(4)
                                                    If strTmp(5) <> "" Then oCredential.colDaemons = strTmp(5)
                                                    ' Same expansion as on the non-shared path: 'ALL'
                                                    ' turns into '1,2,...,N,' for the current daemon
                                                    ' count.
                                                    If oCredential.colDaemons.ToUpper = "ALL" Then
                                                        ' handle "ALL"
                                                        oCredential.colDaemons = ""
                                                        For cnt As Integer = 1 To gInfo.NumDaemons
                                                            oCredential.colDaemons &= cnt.ToString & ","
                                                        Next
                                                    End If
                                                    If strTmp(6) <> "" Then oCredential.colRemoteControl = CBool(strTmp(6))
                                                    If strTmp(7) <> "" Then oCredential.colEnabled = CBool(strTmp(7))

                                                    ' add the credential
                                                    gCredentials.Add(oCredential)

                                                Case "USERDEFINEDVARIABLE"
                                                    ' Shared variables are skipped during run-now or
                                                    ' restart loads, like the main file's variables.
                                                    If bRunNowRestart = "" Then
                                                        ' - varname
                                                        ' - varvalue
                                                        ' - vargroup
                                                        ' - varreadonly
                                                        ' - vardescription
                                                        ' - varlastupdate
                                                        Dim ovariables() As String = Split(strLine, MASTER_SEP_2)
                                                        Dim oVariable = New clsVariable

                                                        oVariable.varName = ovariables(0)
                                                        oVariable.varValue = ovariables(1)
                                                        oVariable.varGroup = ovariables(2).ToUpper
                                                        If oVariable.varGroup.Trim = "" Then oVariable.varGroup = "DEFAULT"
                                                        oVariable.varReadOnly = CBool(ovariables(3))
                                                        oVariable.varDescription = ovariables(4)
                                                        If ovariables.Length >= 6 Then
                                                            Try
                                                                oVariable.varLastUpdate = Date.ParseExact(ovariables(5), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                                            Catch ex As Exception
                                                                Try
                                                                    oVariable.varLastUpdate = Date.ParseExact(ovariables(5), "dd-MMM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                                                                Catch ex2 As Exception
                                                                    ' error
                                                                End Try
                                                            End Try
                                                        End If
                                                        Try : If ovariables.Length >= 7 Then oVariable.varHidden = CBool(ovariables(6))
                                                        Catch ex As Exception : oVariable.varHidden = False
                                                        End Try

                                                        Try
                                                            ' Shared variables are keyed by name in their own
                                                            ' collection, so a shared variable may carry the
                                                            ' same name as a main-file variable; within the
                                                            ' shared file the first definition wins.
                                                            gVariablesShared.Add(oVariable, oVariable.varName)
                                                        Catch ex As Exception
                                                            ' ignore variables when loading
                                                            ' if there were duplicate entries in config file
                                                        End Try
                                                    End If
                                            End Select
                                        End If
                                    End If
                                End If

                                ' ############################
                                ' SECTION: DATABASES
                                ' ############################

                            Case "DATABASES"

                                ' handle database presets
                                ' **************************************************
                                ' NOTE: if REMOVED from configuration then setting 
                                '       ALSO needs to be reset to DEFAULT here !!!
                                ' **************************************************

                                ' dbName ME_SEP_6 dbDriver ME_SEP_6 dbMDB ME_SEP_6 dbDSN ME_SEP_6 dbUID ME_SEP_6 dbPWD ME_SEP_6 dbDB ME_SEP_6 dbConnectionTimeout ME_SEP_6 dbQueryTimeout ME_SEP_6 dbDescription ME_SEP_6 dbServer ME_SEP_6 dbUseLogonIdentity ME_SEP_6 dbPersistSecurityInfo ME_SEP_6 dbTrustedConnection 

                                If addGUIworkflow = True And bRunNowRestart = "" Then
                                    ' Presets are read only in a full GUI load. Both the main and
                                    ' the shared file can contribute, and bShared only tags the
                                    ' preset.
                                    Select Case strData

                                        Case "DATABASE"

                                            ' Fields are separated by MASTER_SEP_6 in the order
                                            ' given in the format note above.
                                            Dim strField() As String = Split(strLine, MASTER_SEP_6)

                                            ' More than six fields passes this gate, but fields up
                                            ' to index 13 are read inside the Try below. A line
                                            ' with fewer than fourteen fields therefore ends up in
                                            ' that Try's silent catch, and the preset is not
                                            ' added.
                                            If strField.Length > 6 Then

                                                ' skip reserved _JOBTICKET_ preset in config file (obsolete)... this setting is now assumed by 'WEB'
                                                If strField(0).ToUpper = "_JOBTICKET_" Then
                                                Else
                                                    Dim oPreset = New clsDBpreset
                                                    ' Marks presets that came from the shared file.
                                                    oPreset.isShared = bShared
                                                    Dim useIndication As Boolean = True
                                                    ' A 'PAIRING' preset (exact case) is taken only from
                                                    ' the shared file; one in the main file is ignored.
                                                    If (strField(0) = "PAIRING" And bShared = False) Then useIndication = False

                                                    If useIndication Then
                                                        oPreset.dbName = strField(0)
                                                        ' Driver names must be upper-case exact matches; any
                                                        ' other name still loads the preset, but with
                                                        ' dbNotConfigured as its driver.
                                                        Select Case strField(1)
                                                            Case "ODBC" : oPreset.dbDriver = DatabaseDriver.dbOdbc
                                                            Case "SQLSERVER" : oPreset.dbDriver = DatabaseDriver.dbSQLserver
                                                            Case "ORACLE" : oPreset.dbDriver = DatabaseDriver.dbOracleOLEDB
                                                            Case "ORACLEODP" : oPreset.dbDriver = DatabaseDriver.dbOracle
                                                            Case "MSORACLE" : oPreset.dbDriver = DatabaseDriver.dbOracleMS
                                                            Case "MYSQL" : oPreset.dbDriver = DatabaseDriver.dbMYSQL
                                                            Case "OLEDB" : oPreset.dbDriver = DatabaseDriver.dbOLEDB
                                                            Case "TEXT" : oPreset.dbDriver = DatabaseDriver.dbText
                                                            Case "XML" : oPreset.dbDriver = DatabaseDriver.dbXML
                                                            Case Else : oPreset.dbDriver = DatabaseDriver.dbNotConfigured
                                                        End Select
                                                        Try
                                                            ' Each connection value is kept twice, in the
                                                            ' working field and in the matching Org field, both
                                                            ' set to the same text from the file.
                                                            oPreset.dbMDB = strField(2)
                                                            oPreset.dbMDBOrg = strField(2)
                                                            oPreset.dbDSN = strField(3)
                                                            oPreset.dbDSNOrg = strField(3)
                                                            oPreset.dbUID = strField(4)
                                                            oPreset.dbUIDOrg = strField(4)
                                                            oPreset.dbPWD = strField(5)
                                                            oPreset.dbPWDOrg = strField(5)
                                                            oPreset.dbDB = strField(6)
                                                            oPreset.dbDBOrg = strField(6)
                                                            ' Non-numeric timeouts throw here and drop the
                                                            ' preset silently through the enclosing catch.
                                                            oPreset.dbConnectionTimeout = Integer.Parse(strField(7))
                                                            oPreset.dbQueryTimeout = Integer.Parse(strField(8))
                                                            oPreset.dbDescription = strField(9)
                                                            oPreset.dbServer = strField(10)
                                                            oPreset.dbServerOrg = strField(10)
                                                            oPreset.dbUseLogonIdentity = CBool(strField(11)) ' >5.1.1005
                                                            oPreset.dbPersistSecurityInfo = CBool(strField(12)) ' >5.1.102
                                                            oPreset.dbTrustedConnection = CBool(strField(13)) ' >5.1.102

                                                            Try
                                                                ' When the name is already known, both the preset
                                                                ' and its duplicate name list entry are removed
                                                                ' first, so the Adds below never hit a duplicate
                                                                ' key; a later DATABASE line for the same name
                                                                ' replaces the earlier one.
                                                                If isValidDBpreset(oPreset.dbName) Then
                                                                    gPresetList.Remove(oPreset.dbName)
                                                                    gDatabasePresets.Remove(oPreset.dbName)
                                                                End If

                                                                ' add or overwrite the database
                                                                gDatabasePresets.Add(oPreset, oPreset.dbName)

                                                                ' duplicate list
                                                                gPresetList.Add(oPreset.dbName, oPreset.dbName)

                                                                ' additional check to add hidden internal web database preset to handle JOBTICKET directly on DB
                                                                If oPreset.dbName.ToUpper = "WEB" Then
                                                                    ' Saving a 'WEB' preset (any case) also creates a
                                                                    ' hidden '_JOBTICKET_' preset built from the same
                                                                    ' fields; '_JOBTICKET_' lines in the file itself are
                                                                    ' skipped above. The clone is not tagged as shared.
                                                                    oPreset = New clsDBpreset
                                                                    oPreset.dbName = "_JOBTICKET_"
                                                                    Select Case strField(1)
                                                                        Case "ODBC" : oPreset.dbDriver = DatabaseDriver.dbOdbc
                                                                        Case "SQLSERVER" : oPreset.dbDriver = DatabaseDriver.dbSQLserver
                                                                        Case "ORACLE" : oPreset.dbDriver = DatabaseDriver.dbOracleOLEDB
                                                                        Case "ORACLEODP" : oPreset.dbDriver = DatabaseDriver.dbOracle
                                                                        Case "MSORACLE" : oPreset.dbDriver = DatabaseDriver.dbOracleMS
                                                                        Case "MYSQL" : oPreset.dbDriver = DatabaseDriver.dbMYSQL
                                                                        Case "OLEDB" : oPreset.dbDriver = DatabaseDriver.dbOLEDB
                                                                        Case "TEXT" : oPreset.dbDriver = DatabaseDriver.dbText
                                                                        Case "XML" : oPreset.dbDriver = DatabaseDriver.dbXML
                                                                        Case Else : oPreset.dbDriver = DatabaseDriver.dbNotConfigured
                                                                    End Select
                                                                    oPreset.dbMDB = strField(2)
                                                                    oPreset.dbMDBOrg = strField(2)
                                                                    oPreset.dbDSN = strField(3)
                                                                    oPreset.dbDSNOrg = strField(3)
                                                                    oPreset.dbUID = strField(4)
                                                                    oPreset.dbUIDOrg = strField(4)
                                                                    oPreset.dbPWD = strField(5)
                                                                    oPreset.dbPWDOrg = strField(5)
                                                                    oPreset.dbDB = strField(6)
                                                                    oPreset.dbDBOrg = strField(6)
                                                                    oPreset.dbConnectionTimeout = Integer.Parse(strField(7))
                                                                    oPreset.dbQueryTimeout = Integer.Parse(strField(8))
                                                                    oPreset.dbDescription = strField(9)
                                                                    oPreset.dbServer = strField(10)
                                                                    oPreset.dbServerOrg = strField(10)
                                                                    oPreset.dbUseLogonIdentity = CBool(strField(11)) ' >5.1.1005
                                                                    oPreset.dbPersistSecurityInfo = CBool(strField(12)) ' >5.1.102
                                                                    oPreset.dbTrustedConnection = CBool(strField(13)) ' >5.1.102

                                                                    ' The clone uses the same remove-then-add
                                                                    ' replacement, so each WEB line refreshes the hidden
                                                                    ' preset.
                                                                    If isValidDBpreset(oPreset.dbName) Then
                                                                        gPresetList.Remove(oPreset.dbName)
                                                                        gDatabasePresets.Remove(oPreset.dbName)
                                                                    End If
                                                                    gDatabasePresets.Add(oPreset, oPreset.dbName)
                                                                    gPresetList.Add(oPreset.dbName, oPreset.dbName)
                                                                End If
                                                            Catch ex As Exception
                                                                ' unsuported database caused error or database preset load error						
                                                                If oPreset.dbName <> "INTERNAL" Then Call LogEvent(">>> ERROR_ConfigurationLoad: " & ex.Message & vbCrLf & vbCrLf & strData & "=" & oPreset.dbName, System.Diagnostics.EventLogEntryType.Error)
                                                            End Try
                                                        Catch ex As Exception
                                                            ' invalid field values in line
                                                            ' ignore database preset
                                                        End Try
                                                    End If
                                                End If

                                            Else
                                                ' wrong field count in line
                                                ' ignore database in workflow
                                            End If
                                    End Select
                                End If

                                ' ############################
                                ' SECTION: GROUPS
                                ' ############################

                            Case "GROUPS"

                                ' handle workflow groups
                                If strData = "GROUP" Then
                                    ' Groups are skipped during a run-now or restart load, so the
                                    ' group entries already in the list stay in place.
                                    If bRunNowRestart = "" Then
                                        ' One separator is appended so that a four-field line
                                        ' still yields an empty fifth field. For example,
                                        ' 'Sales|1|2|True' becomes five parts, and the description
                                        ' is "". A line with fewer than four fields still throws
                                        ' and ends the load.
                                        strLine = strLine & MASTER_SEP_7

                                        Dim oGroupWorkflow As New clsWorkflow
                                        ' A group is stored as a workflow object flagged eGroup,
                                        ' so it shares a collection with real workflows and keeps
                                        ' its place among them in file order.
                                        oGroupWorkflow.Enabled = enumEnabled.eGroup
                                        oGroupWorkflow.Name = Split(strLine, MASTER_SEP_7)(0)
                                        oGroupWorkflow.colorInfo = Split(strLine, MASTER_SEP_7)(1)
                                        oGroupWorkflow.GroupIndex = Split(strLine, MASTER_SEP_7)(2)
                                        ' The expanded state must be CBool-convertible text.
                                        oGroupWorkflow.isExpanded = CBool(Split(strLine, MASTER_SEP_7)(3))
                                        oGroupWorkflow.Description = Split(strLine, MASTER_SEP_7)(4)

                                        ' Unlike workflows, groups are stored as soon as their
                                        ' line is read, with no ENABLED line needed.
                                        If addGUIworkflow = True Then
                                            ' add set of group workflow  
                                            gWorkflows.Add(oGroupWorkflow, oGroupWorkflow.Index)
                                        Else
                                            ' load workflow for dbManager(s) from list
                                            destCollection.Add(oGroupWorkflow, oGroupWorkflow.Index)
                                        End If
                                    End If
                                End If

                                ' ############################
                                ' SECTION: WORKFLOWS
                                ' ############################

                            Case Else

                                ' process workflow level info
                                Select Case strData
                                    ' DESCRIPTION opens a new workflow, so it must come first in
                                    ' each workflow section. Keys that appear before it would be
                                    ' written onto the previous workflow object, or onto the empty
                                    ' object created at the start.
                                    Case "DESCRIPTION"
                                        oWorkflow = New clsWorkflow
                                        oWorkflow.Instance = destInstance
                                        ' The section name becomes the workflow name.
                                        oWorkflow.Name = strWorkflowName  ' override name next line
                                        oWorkflow.Description = strLine
                                        oWorkflow.isShared = bShared
                                        ' initialize for new workflow
                                        ReDim oWorkflow.Comments(0) ' redim for next comment
                                        ReDim oWorkflow.Triggers(0) ' redim for triggers
                                        ' Both counters restart at 1 with each workflow, so
                                        ' comment and trigger slots start again at index 0.
                                        cmdCount = 1
                                        triggerCount = 1
                                        ' reset schedule trigger divider flag
                                        bScheduleDividerFound = False

                                    Case "CREATEDBY" : oWorkflow.WorkflowCreatedBy = strLine
                                    Case "CREATEDDATE" : oWorkflow.WorkflowDate = strLine
                                    Case "WORKFLOWDESCRIPTION" : oWorkflow.WorkflowDescription = strLine
                                    Case "CHANGES" : oWorkflow.WorkflowChanges = strLine
                                    Case "SCRIPTINFO"
                                        ' When Replace yields Nothing, ScriptInfo keeps its
                                        ' current value; otherwise MASTER_SEP_6 markers are turned
                                        ' back into line breaks.
                                        If Replace(strLine, MASTER_SEP_6, vbCrLf) Is Nothing Then
                                            ' do nothing
                                        Else
                                            oWorkflow.ScriptInfo = Replace(strLine, MASTER_SEP_6, vbCrLf)
                                        End If
                                        ' comment.MASTER_SEP_2.left.MASTER_SEP_2.top.MASTER_SEP_2.width.MASTER_SEP_2.height.MASTER_SEP_2.text.MASTER_SEP_2.color.MASTER_SEP_2.horizontal.MASTER_SEP_2.vertical.MASTER_SEP_2.index
                                    Case "COMMENT"
                                        ' Nine fields are expected: position, size, text, color,
                                        ' alignment and index, in the order of the note above.
                                        Dim strCmt() As String = Split(strLine, MASTER_SEP_2)
                                        ' The array is grown to cmdCount + 1 elements and slot
                                        ' cmdCount - 1 is filled, so one spare element always
                                        ' trails. For example, the first comment grows it to 2 and
                                        ' fills slot 0, and the second grows it to 3 and fills
                                        ' slot 1.
                                        ReDim Preserve oWorkflow.Comments(cmdCount)
                                        ' Parse errors are swallowed, so a malformed comment keeps
                                        ' whatever fields were set before the failure and still
                                        ' uses up its slot.
                                        Try
                                            oWorkflow.Comments(cmdCount - 1).lLeft = Single.Parse(strCmt(0))
                                            oWorkflow.Comments(cmdCount - 1).lTop = Single.Parse(strCmt(1))
                                            oWorkflow.Comments(cmdCount - 1).lWidth = Single.Parse(strCmt(2))
                                            oWorkflow.Comments(cmdCount - 1).lHeight = Single.Parse(strCmt(3))
                                            oWorkflow.Comments(cmdCount - 1).CommentText = Replace(strCmt(4), MASTER_SEP_6, vbCrLf)
                                            oWorkflow.Comments(cmdCount - 1).lColor = Short.Parse(strCmt(5))
                                            oWorkflow.Comments(cmdCount - 1).lHorizontal = Single.Parse(strCmt(6))
                                            oWorkflow.Comments(cmdCount - 1).lVertical = Single.Parse(strCmt(7))
                                            oWorkflow.Comments(cmdCount - 1).lIndex = Short.Parse(strCmt(8))
                                        Catch ex As Exception

                                        End Try
                                        ' increment counter
                                        cmdCount = cmdCount + 1
                                    ' Stored as given; no format is checked.
                                    Case "ID" : oWorkflow.ID = strLine
                                    Case "DIAGRAM" : oWorkflow.WorkflowDiagram = strLine
                                        ' check for initial triggers and commands
                                    Case "TRIGGER"
                                        ' TIME and FILE set the main trigger type and raise the
                                        ' divider flag. EXTERNAL sets scheduled without raising
                                        ' it, and any other value leaves the trigger type
                                        ' unchanged.
                                        Select Case strLine
                                            Case "TIME"
                                                oWorkflow.Trigger = enumTrigger.eScheduled
                                                bScheduleDividerFound = True
                                            Case "FILE"
                                                oWorkflow.Trigger = enumTrigger.eHotfolder
                                                bScheduleDividerFound = True
                                            Case "EXTERNAL"
                                                ' Unlike TIME and FILE, EXTERNAL does not set the
                                                ' divider flag, so extra triggers read before it are
                                                ' not discarded at ENABLED.
                                                oWorkflow.Trigger = enumTrigger.eScheduled ' 5.1.1017 changed to enumTrigger.eScheduled. Tracking event may be reported twice sometimes (HTTP trigger)
                                                ' do not check daemon assignment
                                        End Select

                                    ' handle tracking group/flow/step
                                    Case "TRACKINGGROUP" : oWorkflow.TrackingGroup = strLine
                                    Case "TRACKINGFLOW" : oWorkflow.TrackingFlow = strLine
                                    ' A non-numeric step is ignored instead of failing the load.
                                    Case "TRACKINGSTEP" : If IsNumeric(strLine) Then oWorkflow.TrackingStep = strLine
                                    Case "TRACKINGREPORTINGONLY" : oWorkflow.TrackingReportingOnly = CBool(strLine)

                                    Case "RUNDAYS" : oWorkflow.RunDays = strLine
                                    Case "RUNTIME" : oWorkflow.RunTime = strLine

                                    Case "SCANDIRECTORY"
                                        ' DATED ; preserve network drive if exists in configuration
                                        If strLine.Contains(";") Then
                                            ' A multi-path list separated by ';' is made to end
                                            ' with ';'. For example, 'C:\in;D:\in' becomes
                                            ' 'C:\in;D:\in;'. A single path without ';' is left
                                            ' alone.
                                            If strLine.Substring(strLine.Length - 1, 1) <> ";" Then strLine = strLine & ";"
                                        End If
                                        oWorkflow.ScanDirectory = strLine
                                        ' The same text also goes into the Org field, so both
                                        ' start out equal.
                                        oWorkflow.ScanDirectoryOrg = strLine

                                    Case "HOTFOLDERTYPE" : oWorkflow.HotFolderType = strLine

                                    Case "RECORDSETHANDLE" : oWorkflow.RecordsetHandle = strLine
                                    Case "RECORDSETHOTFOLDERCOLUMN" : oWorkflow.RecordsetHotfolderColumn = strLine
                                    Case "QUERYHANDLE" : oWorkflow.QueryHandle = strLine
                                    Case "QUERYHOTFOLDERQUERY" : oWorkflow.QueryHotfolderQuery = strLine
                                    Case "QUERYHOTFOLDERCOLUMN" : oWorkflow.QueryHotfolderColumn = strLine

                                    Case "INCLUDESUBDIR" : oWorkflow.IncludeSubdir = CBool(strLine)
                                    Case "DIRECTORYTRIGGER" : oWorkflow.DirectoryTrigger = CBool(strLine)
                                    Case "USEARCHIVEBIT" : oWorkflow.UseArchiveBit = CBool(strLine)

                                    Case "ARCHIVEBITOPTION"
                                        Select Case strLine
                                            ' '0' means archive bit on and '1' means off; other
                                            ' values leave the option unchanged.
                                            Case "0" : oWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn
                                            Case "1" : oWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOff
                                        End Select

                                    Case "INCLUDEHIDDEN" : oWorkflow.IncludeHiddenFiles = CBool(strLine)

                                    Case "FILEORDER"
                                        ' Only these six exact codes are recognized; any other
                                        ' value keeps the current sort order.
                                        Select Case strLine
                                            Case "OLDEST" : oWorkflow.FileSortOrder = enumFileOrder.OldestFirst
                                            Case "NEWEST" : oWorkflow.FileSortOrder = enumFileOrder.NewestFirst
                                            Case "SMALLEST" : oWorkflow.FileSortOrder = enumFileOrder.SmallestFirst
                                            Case "BIGGEST" : oWorkflow.FileSortOrder = enumFileOrder.BiggestFirst
                                            Case "NAMEA" : oWorkflow.FileSortOrder = enumFileOrder.FilenameAZ
                                            Case "NAMED" : oWorkflow.FileSortOrder = enumFileOrder.FilenameZA
                                        End Select

                                    ' handle file filters, reject and maximum processing files
                                    Case "INPUTFILTER" : oWorkflow.InputFilter = strLine : oWorkflow.InputFilterOrg = strLine
                                    ' As with the input filter, the reject filter is also copied
                                    ' into its Org field.
                                    Case "REJECTFILTER" : oWorkflow.RejectFilter = strLine : oWorkflow.RejectFilterOrg = strLine
                                    Case "DOSFILTER" : oWorkflow.DOSfilter = strLine
                                    ' These three keys share one setting. Only a value of '1'
                                    ' writes it, so the last of them set to '1' in the file wins.
                                    Case "SKIPREJECTED" : If strLine = "1" Then oWorkflow.RejectedOption = enumRejectedOption.Skip
                                    Case "REMOVEREJECTED" : If strLine = "1" Then oWorkflow.RejectedOption = enumRejectedOption.Remove
                                    Case "MOVEREJECTED" : If strLine = "1" Then oWorkflow.RejectedOption = enumRejectedOption.Move
                                    Case "MOVEREJECTEDDIRECTORY" : oWorkflow.RejectedDirectory = strLine

                                    ' As with the filters, the interval keeps a second copy in
                                    ' IntervalOrg, both as the raw text.
                                    Case "INTERVAL" : oWorkflow.Interval = strLine : oWorkflow.IntervalOrg = strLine
                                    Case "USETIMESTAMP" : oWorkflow.UseTimestamp = CBool(strLine)
                                    Case "TIMESTAMPTYPE"
                                        ' The value is upper-cased first, so both keys accept any
                                        ' letter case; unknown values leave the setting unchanged.
                                        Select Case strLine.ToUpper ' dbManager 4.0.0002 ,  compatible with both 4.0 and 4.1 
                                            Case "CREATIONDATE" : oWorkflow.TimestampType = enumTimestamp.CreationDate
                                            Case "MODIFICATIONDATE" : oWorkflow.TimestampType = enumTimestamp.ModificationDate
                                        End Select
                                    Case "TIMESTAMP" : oWorkflow.Timestamp = strLine
                                    Case "TIMESTAMPOPTION"
                                        Select Case strLine.ToUpper
                                            Case "EXACT" : oWorkflow.TimestampOption = enumTimestampOption.Exact
                                            Case "BEFORE" : oWorkflow.TimestampOption = enumTimestampOption.Before
                                            Case "AFTER" : oWorkflow.TimestampOption = enumTimestampOption.After
                                        End Select

                                    Case "FIXED" : oWorkflow.Fixed = strLine
                                    ' Parsed as a Short with no fallback, so an empty or oversized
                                    ' value ends the load.
                                    Case "STABLETIMER" : oWorkflow.StableTimer = Short.Parse(strLine)
                                    Case "STOPONERROR" : oWorkflow.StopOnError = Integer.Parse(strLine)
                                    Case "AUTOLOG" : oWorkflow.AutoLog = CBool(strLine)
                                    Case "PROCESSLOCKED" : oWorkflow.ProcessLockedFiles = CBool(strLine)
                                    Case "SINGLEFILEHANDLING" : oWorkflow.SingleFileHandling = CBool(strLine)
                                    Case "AUTOTOUCH" : oWorkflow.AutoTouch = CBool(strLine)

                                    Case "ONERRORWORKFLOW" : oWorkflow.OnErrorWorkflow = strLine
                                    Case "NOPAIRING" : oWorkflow.NoPairing = CBool(strLine)

                                        ' stepname.left.top.width.height.commands
                                    Case "COMMAND"
                                        ' next line added for compatibility prior to publishing internal data correction in modLoader.vb
                                        If strLine.Contains("TrackingUpdateLog") Then strLine = strLine.Replace("TrackingUpdateLog", "TrackingUpdateJob")
                                        ' Command names are rewritten before splitting, so older
                                        ' files that use the renamed names load under the current
                                        ' names.
                                        If strLine.Contains("PDF_SplitPage)") Then strLine = strLine.Replace("PDF_SplitPage)", "PDF_CropPage)")
                                        ' Field 0 is the command (optionally with a label), field
                                        ' 1 the tag, field 2 the tooltip, and every field after
                                        ' that belongs to the command's data.
                                        Dim strCmd() As String = Split(strLine, MASTER_SEP_2)
                                        ' increment command counter
                                        oWorkflow.CommandsCounter += 1
                                        ' The counter is raised before the resize and then used as
                                        ' both the new upper bound and the slot, so each command
                                        ' goes into the last element of the array.
                                        ReDim Preserve oWorkflow.Commands(oWorkflow.CommandsCounter)
                                        ' 'Copy' MASTER_SEP_1 'Copy files' splits into the command
                                        ' 'Copy' and the label 'Copy files'; without MASTER_SEP_1
                                        ' the command name doubles as its label.
                                        If strCmd(0).Contains(MASTER_SEP_1) Then
                                            ' alternative label
                                            oWorkflow.Commands(oWorkflow.CommandsCounter).Command = Split(strCmd(0), MASTER_SEP_1)(0)
                                            oWorkflow.Commands(oWorkflow.CommandsCounter).Label = Split(strCmd(0), MASTER_SEP_1)(1)
                                        Else
                                            ' traditional load
                                            oWorkflow.Commands(oWorkflow.CommandsCounter).Command = strCmd(0)
                                            oWorkflow.Commands(oWorkflow.CommandsCounter).Label = strCmd(0)
                                        End If
                                        ' The tag must parse as a Short; a command line with fewer
                                        ' than three fields or a bad tag ends the load.
                                        oWorkflow.Commands(oWorkflow.CommandsCounter).iTag = Short.Parse(strCmd(1))
                                        ' MASTER_SEP_3 markers in the tooltip stand for line
                                        ' breaks and are turned back into CRLF.
                                        oWorkflow.Commands(oWorkflow.CommandsCounter).Tooltip = Replace(strCmd(2), MASTER_SEP_3, vbCrLf)

                                        ' load data string
                                        For i As Short = 3 To strCmd.Length - 1
                                            ' Data fields are rejoined with MASTER_SEP_5 after
                                            ' each one. For example, fields a, b and c give 'a',
                                            ' SEP5, 'b', SEP5, 'c', SEP5 before the trim below.
                                            oWorkflow.Commands(oWorkflow.CommandsCounter).Data &= strCmd(i) & MASTER_SEP_5
                                        Next
                                        ' The trailing MASTER_SEP_5 is cut off; a command with no
                                        ' data fields leaves Data empty, and the trim is skipped.
                                        If oWorkflow.Commands(oWorkflow.CommandsCounter).Data <> "" Then oWorkflow.Commands(oWorkflow.CommandsCounter).Data = oWorkflow.Commands(oWorkflow.CommandsCounter).Data.Substring(0, oWorkflow.Commands(oWorkflow.CommandsCounter).Data.Length - MASTER_SEP_5.Length)

                                        ' check for additional (initial) triggers
                                    Case "EXTRATRIGGER"
                                        ' strLine = command & MASTER_SEP_2 & value & MASTER_SEP_2 & xpos & MASTER_SEP_2 & ypos & MASTER_SEP_2 & strData
                                        Dim strTgr() As String = Split(strLine, MASTER_SEP_2)
                                        ' Five fields are expected: type and label joined by
                                        ' MASTER_SEP_1, enabled flag, x, y and data.
                                        Dim addTrigger As Boolean = True

                                        ' A trigger of the same type with identical data is
                                        ' treated as already present, so repeated lines add it
                                        ' only once. The spare element created at DESCRIPTION
                                        ' takes part in the comparison too.
                                        For Each t As TriggerType In oWorkflow.Triggers
                                            If t.Trigger = Split(strTgr(0), MASTER_SEP_1)(0) And t.Data = strTgr(4) Then
                                                addTrigger = False
                                                Exit For
                                            End If
                                        Next
                                        If addTrigger Then
                                            ' The first extra trigger resizes the array to one
                                            ' element and overwrites the spare slot made at
                                            ' DESCRIPTION; the second grows it to two, and so on.
                                            ReDim Preserve oWorkflow.Triggers(triggerCount - 1)
                                            oWorkflow.Triggers(triggerCount - 1).Trigger = Split(strTgr(0), MASTER_SEP_1)(0)
                                            ' The first field must contain MASTER_SEP_1 followed
                                            ' by a label, otherwise indexing element 1 throws and
                                            ' ends the load.
                                            oWorkflow.Triggers(triggerCount - 1).Label = Split(strTgr(0), MASTER_SEP_1)(1)
                                            ' The enabled flag must parse as a Short, and the
                                            ' positions as Single values.
                                            oWorkflow.Triggers(triggerCount - 1).Enabled = Short.Parse(strTgr(1))
                                            oWorkflow.Triggers(triggerCount - 1).xPos = Single.Parse(strTgr(2))
                                            oWorkflow.Triggers(triggerCount - 1).yPos = Single.Parse(strTgr(3))
                                            oWorkflow.Triggers(triggerCount - 1).Data = strTgr(4)
                                            oWorkflow.Triggers(triggerCount - 1).orgData = strTgr(4)

                                            ' check to update FTP (pre release 7) trigger to FTP Hotfolder. Value <> FTP forced in pre release 7
                                            If oWorkflow.Triggers(triggerCount - 1).Trigger = "FTP" Then
                                                ' An FTP trigger whose data has "1" as its 38th
                                                ' MASTER_SEP_5 field is rewritten as an FTP
                                                ' Hotfolder trigger. Data with fewer fields throws
                                                ' inside the Try and the trigger stays plain FTP.
                                                Try
                                                    ' check if FTP trigger is hotfdolder
                                                    If Split(strTgr(4), MASTER_SEP_5)(37) = "1" Then
                                                        ' if trigger=FTP then convert to FTP Hotfolder during load
                                                        oWorkflow.Triggers(triggerCount - 1).Trigger = "FTP Hotfolder"
                                                        If oWorkflow.Triggers(triggerCount - 1).Label.Contains("(") Then
                                                            oWorkflow.Triggers(triggerCount - 1).Label = Split(strTgr(0), MASTER_SEP_1)(1).Replace("(FTP)", "(FTP Hotfolder)")
                                                        Else
                                                            oWorkflow.Triggers(triggerCount - 1).Label = "FTP Hotfolder"
                                                        End If
                                                        ' The first three characters of the data are
                                                        ' replaced with 'FTP Hotfolder'. The result is
                                                        ' written to both Data and orgData, so the converted
                                                        ' form is what gets saved next time.
                                                        strTgr(4) = "FTP Hotfolder" & strTgr(4).Substring(3, strTgr(4).Length - 3)
                                                        oWorkflow.Triggers(triggerCount - 1).Data = strTgr(4)
                                                        oWorkflow.Triggers(triggerCount - 1).orgData = strTgr(4)
                                                    End If
                                                Catch ex As Exception
                                                    ' not a FTP hotfolder
                                                End Try

                                                ' check to update S3 object triggers to S3 object Hotfolders
                                            ElseIf oWorkflow.Triggers(triggerCount - 1).Trigger = "S3" Then
                                                ' Every S3 trigger is renamed to S3 Hotfolder, and
                                                ' its label is changed the same way as for FTP, but
                                                ' its data string is kept as it is.
                                                oWorkflow.Triggers(triggerCount - 1).Trigger = "S3 Hotfolder"
                                                If oWorkflow.Triggers(triggerCount - 1).Label.Contains("(") Then
                                                    oWorkflow.Triggers(triggerCount - 1).Label = Split(strTgr(0), MASTER_SEP_1)(1).Replace("(S3)", "(S3 Hotfolder)")
                                                Else
                                                    oWorkflow.Triggers(triggerCount - 1).Label = "S3 Hotfolder"
                                                End If
                                            End If

                                            ' increment trigger count
                                            triggerCount = triggerCount + 1

                                            ' initialize
                                            bScheduleDividerFound = False
                                        End If

                                    Case "CONNECTIONS"
                                        ' format: commandHash.outputindex.tohash|...
                                        oWorkflow.WorkflowConnections = strLine

                                    ' ENABLED closes a workflow: the value is compared with the
                                    ' numeric enumEnabled members, unmatched values leave the
                                    ' state unchanged, and the finishing steps below run
                                    ' regardless.
                                    Case "ENABLED"
                                        Select Case strLine
                                            Case enumEnabled.eDisabled : oWorkflow.Enabled = enumEnabled.eDisabled
                                            Case enumEnabled.eEnabled : oWorkflow.Enabled = enumEnabled.eEnabled
                                            Case enumEnabled.eStandby : oWorkflow.Enabled = enumEnabled.eStandby
                                            Case enumEnabled.eSeparator : oWorkflow.Enabled = enumEnabled.eSeparator
                                            Case enumEnabled.eGroup : oWorkflow.Enabled = enumEnabled.eGroup
                                            Case enumEnabled.eSubgroup : oWorkflow.Enabled = enumEnabled.eSubgroup
                                            Case enumEnabled.eNewSeparator : oWorkflow.Enabled = enumEnabled.eNewSeparator
                                        End Select

                                        ' end of workflow reached
                                        ' check for schedule or hotfolder 
                                        If bScheduleDividerFound Then
                                            ' If a TIME or FILE trigger line came after the last
                                            ' stored extra trigger, or there were none, all extra
                                            ' triggers are dropped and the count restarts so later
                                            ' slots start at 0.
                                            oWorkflow.Triggers = Nothing
                                            triggerCount = 1
                                        End If

                                        ' add (GUI) / clone (Daemon) workflow to configuration
                                        If oWorkflow.Trigger = enumTrigger.eHotfolder Then
                                            ' check if hotfolder trigger is present
                                            Dim addHotfolderTrigger As Boolean = False
                                            ' After the triggers were dropped, a single spare
                                            ' element is created again so the search below has
                                            ' something to walk.
                                            If oWorkflow.Triggers Is Nothing Then ReDim oWorkflow.Triggers(0) ' redim for triggers
                                            For Each t As TriggerType In oWorkflow.Triggers
                                                ' addHotfolderTrigger turns True when a 'Hotfolder'
                                                ' trigger is found, and the default trigger is added
                                                ' only while it stays False.
                                                If t.Trigger = "Hotfolder" Then
                                                    ' hotfolder trigger exists
                                                    addHotfolderTrigger = True
                                                    Exit For
                                                End If
                                            Next
                                            ' if no hotfolder trigger present 
                                            '   then add hotfolder trigger
                                            If addHotfolderTrigger = False Then
                                                ' add default hotfolder trigger
                                                ReDim Preserve oWorkflow.Triggers(triggerCount - 1)
                                                ' The default trigger goes into slot triggerCount -
                                                ' 1. After the triggers were dropped that is slot 0,
                                                ' replacing the spare element; with two extra
                                                ' triggers kept it becomes a third slot.
                                                oWorkflow.Triggers(triggerCount - 1).Trigger = "Hotfolder"
                                                oWorkflow.Triggers(triggerCount - 1).Label = "Hotfolder"
                                                oWorkflow.Triggers(triggerCount - 1).Enabled = enumEnabled.eEnabled
                                                oWorkflow.Triggers(triggerCount - 1).xPos = 32
                                                oWorkflow.Triggers(triggerCount - 1).yPos = 2
                                                oWorkflow.Triggers(triggerCount - 1).Data = "setup" ' set to Setup to prevent error on PROJECT processing
                                            End If
                                        End If

                                        ' add workflow to list
                                        ' no alternative workflow to load for runonce or restart
                                        If bRunNowRestart = "" Then
                                            ' validate workflow configuration
                                            If oWorkflow.Enabled = enumEnabled.eEnabled Or oWorkflow.Enabled = enumEnabled.eDisabled Or oWorkflow.Enabled = enumEnabled.eStandby Then
                                                ' Only enabled, disabled and standby workflows are
                                                ' stored; separator and group states are never added
                                                ' from a workflow section.
                                                If addGUIworkflow = True Then
                                                    ' add workflow to GUI configuration 
                                                    gWorkflows.Add(oWorkflow, oWorkflow.Index)
                                                Else
                                                    ' load workflow for dbManager(s) from list
                                                    destCollection.Add(oWorkflow, oWorkflow.Index)
                                                End If
                                            End If

                                        Else
                                            ' load run once or restart workflow !!!

                                            ' OR add last workflow for GUI be default
                                            If oWorkflow.Enabled = enumEnabled.eEnabled Or oWorkflow.Enabled = enumEnabled.eDisabled Or oWorkflow.Enabled = enumEnabled.eStandby Then
                                                ' With a run-now or restart workflow pending, a
                                                ' daemon load still receives every valid workflow,
                                                ' while the GUI list is changed only through the
                                                ' name match below.
                                                If addGUIworkflow = False Then
                                                    ' load workflow for dbManager(s) from list
                                                    destCollection.Add(oWorkflow, oWorkflow.Index)
                                                End If
                                            End If

                                            ' check for additional run once or restart workflow
                                            If oWorkflow.Name = bRunNowRestart Then
                                                ' The first entry in gWorkflows with the named
                                                ' workflow's name is replaced by the freshly loaded
                                                ' object under its Index. Entries with other names
                                                ' stay as they were.
                                                For Each o As clsWorkflow In gWorkflows
                                                    If o.Name = bRunNowRestart Then
                                                        ' remove and add updated workflow (emulate overwrite)
                                                        gWorkflows.Remove(o.Index)
                                                        ' The new object is added at the end of gWorkflows,
                                                        ' so the replaced workflow moves to the last
                                                        ' position. The name match runs whatever the
                                                        ' workflow's enabled state and in both GUI and
                                                        ' daemon loads.
                                                        gWorkflows.Add(oWorkflow, oWorkflow.Index)
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                        End If

                                End Select

                        End Select
                    End If
                End If
            Next

            ' additional configuration load (GUI)
            If addGUIworkflow = True Then
                ' check additional encrypted configuration parameters

                ' validationServerOption
                Try
                    ' The RemoteControl key under the company and product names is opened
                    ' read-only. If the key is missing, OpenSubKey returns Nothing, the GetValue
                    ' call throws, and the catch leaves the file's value in place.
                    Using rkRemote As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
                        registryValue = rkRemote.GetValue("ValidationServerOption")
                    End Using
                    ' A value found in the registry replaces whatever the shared configuration set
                    ' for the same option.
                    If registryValue IsNot Nothing Then gConfiguration.ValidationOption = registryValue.ToString
                Catch ex As Exception
                End Try

                ' remoteLoginServerName
                Try
                    Using rkRemote As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
                        registryValue = rkRemote.GetValue("RemoteLoginServerName")
                    End Using
                    If registryValue IsNot Nothing Then gConfiguration.RemoteLoginServerName = registryValue.ToString
                Catch ex As Exception
                End Try
                ' remoteLoginServerPort
                Try
                    Using rkRemote As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
                        registryValue = rkRemote.GetValue("RemoteLoginServerPort")
                    End Using
                    If registryValue IsNot Nothing Then gConfiguration.RemoteLoginServerPort = registryValue.ToString
                Catch ex As Exception
                End Try

                ' remoteControlFolderTransferPassword
                Try
                    Using rkRemote As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
                        registryValue = rkRemote.GetValue("FileTransferPassword")
                    End Using
                    ' The stored text is passed through UnZip before being kept as the file
                    ' transfer password; a missing value leaves the setting untouched.
                    If registryValue IsNot Nothing Then gConfiguration.RemoteControlFileTransferPassword = UnZip(registryValue.ToString, True)
                Catch ex As Exception
                End Try
            End If

        Catch ex As Exception
            ' configuration data error
            Call LogEvent(">>> ERROR_ConfigurationLoad: " & ex.Message & vbCrLf & vbCrLf & strData, System.Diagnostics.EventLogEntryType.Error)
        End Try
    End Sub

End Module
