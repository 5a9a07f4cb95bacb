' Rebuilds the application's global configuration, variables and workflows from an INI-style text
' file. The function first discards the existing workflow, variable and group collections, then
' seeds six variable groups and the variables GV1 to GV15. It scans forward to the [CONFIGURATION]
' section and copies its key=value lines into gConfiguration, the INTERNAL database preset, the
' ACR list and global variables. Each later bracketed section becomes one clsWorkflow, whose lines
' set properties, commands, comments and at most one trigger. Every line read goes through
' CommandInterpreter first, and MainDoEvents runs between lines so frmImport.bAbort can stop the
' import.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Net.Mail
Imports System.ServiceProcess
Imports ComponentOwl.BetterListView
Imports System.IO
Imports GemBox.Spreadsheet
Imports Oracle.DataAccess.Client
Imports System.Text.RegularExpressions

Partial Module modImport

    ''' <summary>
    ''' Returns True when the file is missing or the import finishes. It returns False when an
    ''' exception is caught, and also on abort or an invalid file, because Exit Function returns the
    ''' Boolean default of False.
    ''' </summary>
    Friend Function ImportV6(ByVal strInifile As String) As Boolean

        ' For each key=value line, s receives the upper-cased key and x the raw value, both taken
        ' from the same regex.
        Dim s As String
        Dim x As String

        ' Q is reused as the 1 to 15 counter, both for creating GV variables and for converting LV
        ' and LC references inside commands.
        Dim Q As Integer
        ' wf is replaced by a fresh clsWorkflow at each section header, so the properties of one
        ' workflow never leak into the next.
        Dim wf As New clsWorkflow
        ' ln is declared outside the Try so the Catch block can show the last line read, which
        ' pinpoints the line whose value failed to parse.
        Dim ln As String = ""

        Dim oVar As New clsVariable
        Dim oGrp As New clsGroups


        Try

            ' A missing file returns True before any global collection is reset, so the current
            ' state is left untouched.
            If FileExists(strInifile) = False Then
                MessageBox.Show("Configuration [" & strInifile & "] not found!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return True
            End If

            LogImport("Importing configuration...")

            ' GCcounter numbers global constants while the configuration section is read. It is
            ' reset to 0 at each workflow header and then numbers that workflow's local constants.
            Dim GCcounter As Integer = 0
            ' AccessData becomes True only when a [CONFIGURATION] line is found, and it gates all
            ' workflow parsing that follows.
            Dim AccessData As Boolean = False

            ' sComment holds the "]~[" fields of one COMMENT line. Fields 0 to 3 are edge
            ' coordinates, field 4 is the text and field 5 is the colour.
            Dim sComment() As String

            ' CommentCounter is 1-based while wf.Comments is 0-based, so every use subtracts one.
            Dim CommentCounter As Integer = 1
            ' Trigger is set only for FTP and DB triggers. TriggerData then collects their
            ' settings as one "]|[" delimited string, and TriggerType names the trigger.
            Dim Trigger As Boolean = False
            Dim TriggerData As String
            Dim TriggerType As String
            ' CommandCounter follows the last command number so that comments receive lIndex
            ' values after the commands read so far.
            Dim CommandCounter As Integer = 0


            ' Encoding.Default is the system ANSI code page under the .NET Framework, so the file
            ' is read as ANSI text rather than assumed to be UTF-8.
            Using sr As StreamReader = New StreamReader(strInifile, Encoding.Default)

                gStartup = False

                ' Initialize new standard lists
                gWorkflows = New Collection
                ' gVariables is keyed by variable name, and Collection.Add throws
                ' ArgumentException on a duplicate key, so a repeated name ends in the Catch
                ' block.
                gVariables = New Collection
                gVarGroups = New Collection


                ' Add default groups
                oGrp = New clsGroups
                ' The six group names created here are the exact strings assigned to varGroup
                ' further down, so renaming one means changing both places.
                oGrp.varName = "DEFAULT"
                oGrp.varDescription = "Default Variable Group"
                gVarGroups.Add(oGrp)

                oGrp = New clsGroups
                oGrp.varName = "Global Constants"
                oGrp.varDescription = "Imported Global Constants"
                gVarGroups.Add(oGrp)

                oGrp = New clsGroups
                oGrp.varName = "Global Variables"
                oGrp.varDescription = "Imported Global Variables"
                gVarGroups.Add(oGrp)

                oGrp = New clsGroups
                oGrp.varName = "Local Constants"
                oGrp.varDescription = "Imported Local Constants"
                gVarGroups.Add(oGrp)

                oGrp = New clsGroups
                oGrp.varName = "Local Variables"
                oGrp.varDescription = "Imported Local Variables"
                gVarGroups.Add(oGrp)

                oGrp = New clsGroups
                oGrp.varName = "User Defined Variables"
                oGrp.varDescription = "Imported User Defined Variables"
                gVarGroups.Add(oGrp)

                Dim clsWF As clsWorkflow = Nothing
                LoadDiagram(clsWF, True)

                ' Reset the workflow selection
                gSelectedWorkflow = Nothing
                ' Clears the main list view together with the selected workflow, so nothing from
                ' the previous configuration stays visible.
                frmMain.myView.Items.Clear()

                ' Predimension 15 global variables for compatiblity reasons
                For Q = 1 To 15

                    ' Creates GV1 to GV15 with no value, under the keys "GV1" to "GV15", whether
                    ' or not the file refers to them.
                    oVar = New clsVariable
                    oVar.varName = "GV" & Q.ToString
                    oVar.varReadOnly = False
                    oVar.varGroup = "Global Variables"
                    oVar.varDescription = "Created by import"
                    gVariables.Add(oVar, oVar.varName)

                Next

                ' Lines before [CONFIGURATION] are read and ignored. After the section's blank
                ' terminator, Exit Do leaves this loop with the reader positioned just past that
                ' blank line.
                Do Until sr.EndOfStream
                    ln = CommandInterpreter(sr.ReadLine())

                    ' Find the configuration section
                    If ln = "[CONFIGURATION]" Then

                        AccessData = True

                        Do
                            ' The inner loop reads configuration lines until an empty line ends
                            ' the section. The empty line still runs through the Select, but it
                            ' matches no key.
                            ln = CommandInterpreter(sr.ReadLine())

                            ' Match configuration format
                            s = Regex.Replace(ln, "^([^=]+)=(.*)", "$1").ToUpper
                            ' The pattern splits at the first "=". For example, "ENABLELOGGING=1"
                            ' gives s="ENABLELOGGING" and x="1". A line without "=" does not
                            ' match, so s and x both hold the whole line and no Case is hit.
                            x = Regex.Replace(ln, "^([^=]+)=(.*)", "$2")

                            ' Keys without a Case are ignored silently.
                            Select Case s

                                Case "MAJOR"
                                    gConfiguration.MajorVersion = x

                                Case "MINOR"
                                    gConfiguration.MinorVersion = x

                                Case "REVISION"
                                    gConfiguration.RevisionVersion = x

                                Case "FILESCANTITLE"
                                    gConfiguration.Title = CorrectName(x)

                                Case "ENABLELOGGING"
                                    ' CBool on a string accepts "True"/"False" and numeric text
                                    ' such as "0" or "1". Any other text throws
                                    ' InvalidCastException, which aborts the whole import through
                                    ' the Catch.
                                    gConfiguration.EnableLogging = CBool(x)

                                Case "AUTOLOGINTERNALCOMMANDS"
                                    gConfiguration.AutoLogInternal = CBool(x)

                                Case "INTERNALDATABASE"
                                    ' Process each configurad database
                                    For Each oDB As clsDBpreset In gDatabasePresets
                                        ' Only the first preset named INTERNAL is switched to ODBC
                                        ' with this DSN. If no such preset exists, the value is
                                        ' dropped.
                                        If oDB.dbName = "INTERNAL" Then
                                            oDB.dbDriver = DatabaseDriver.dbOdbc
                                            oDB.dbDSN = x
                                            Exit For
                                        End If
                                    Next

                                Case "PROCESSREADONLYFILES"
                                    gConfiguration.ProcesReadOnly = CBool(x)

                                Case "SHOWUNSTABLEMESSAGES"
                                    gConfiguration.ShowUnstableMessages = CBool(x)

                                Case "ACR"
                                    gConfiguration.AutomaticCrashRecovery = CBool(x)

                                Case "ACRLIST"
                                    ' Process each ACR entry
                                    For Each sACR As String In Split(x, "]|[", , CompareMethod.Text)
                                        If sACR <> "" Then

                                            ' Add new object
                                            Dim oACR As New clsACRlist
                                            oACR.varTrigger = sACR

                                            ' Add to the collection
                                            gACRlist.Add(oACR)

                                        End If
                                    Next


                                Case "LOG2DATABASE"
                                    gConfiguration.Log2Database = CBool(x)

                                Case "LOGTABLE"
                                    gConfiguration.LogTable = x

                                Case "LOGQUERYTABLE"
                                    gConfiguration.LogQueryTable = x

                                Case "LOGERRORS"
                                    gConfiguration.LogErrors = CBool(x)

                                Case "LOGQUERIES"
                                    gConfiguration.LogQueries = CBool(x)

                                Case "DISABLEALLLOG"
                                    gConfiguration.DisableAllLog = CBool(x)

                                Case "FILTERCASE"
                                    gConfiguration.FiltersNotCaseSensitive = CBool(x)

                                Case "GLOBALCONSTANT"

                                    If x <> "" Then
                                        ' Only non-empty values advance the counter, so global
                                        ' constants are numbered GC1, GC2 and so on in file order.
                                        GCcounter = GCcounter + 1

                                        oVar = New clsVariable
                                        oVar.varName = "GC" & GCcounter.ToString
                                        oVar.varValue = x
                                        oVar.varReadOnly = True
                                        oVar.varGroup = "Global Constants"
                                        oVar.varDescription = "Imported Global Constant"
                                        gVariables.Add(oVar, oVar.varName)
                                    End If

                                Case "USERDEFINEDVARIABLE"
                                    ' This shares GCcounter with GLOBALCONSTANT even though the
                                    ' counter is not part of this variable's name. One user
                                    ' variable listed before the first global constant makes that
                                    ' constant GC2.
                                    GCcounter = GCcounter + 1

                                    oVar = New clsVariable
                                    ' The value has the form "<NAME>~value". For example,
                                    ' "<CUST>~42" gives the name CUST and the value 42. "<CUST>"
                                    ' alone gives CUST with no value, because a value is taken
                                    ' only when splitting yields exactly two parts.
                                    oVar.varName = Regex.Replace(x.Split("~"c)(0), "<(.*)>", "$1")
                                    If x.Split("~"c).Length = 2 Then oVar.varValue = x.Split("~"c)(1)
                                    oVar.varReadOnly = False
                                    oVar.varGroup = "User Defined Variables"
                                    oVar.varDescription = "Imported User Defined Variable"
                                    gVariables.Add(oVar, oVar.varName)


                            End Select


                            ' Allow other events (abort function, repaint, etc.)
                            MainDoEvents()

                            ' An abort inside the configuration section returns False after the
                            ' globals have already been reset and partly filled.
                            If frmImport.bAbort = True Then
                                Exit Function
                            End If


                        Loop Until ln = ""
                        ' Once the section ends, the search loop stops. Workflow sections are
                        ' parsed only after this point.
                        Exit Do

                    End If


                    ' Allow other events (abort function, repaint, etc.)
                    MainDoEvents()

                    If frmImport.bAbort = True Then
                        Exit Function
                    End If


                Loop


                ' Each pass of this outer loop parses at most one workflow section and repeats
                ' until end of file. If the file ends inside the search loop, this runs once and
                ' takes the invalid-file branch.
                Do


                    ' AccessData is False only when the whole file was read without finding
                    ' [CONFIGURATION].
                    If AccessData = True Then


                        ' Cycle through all the workflows
                        Do Until sr.EndOfStream

                            ln = CommandInterpreter(sr.ReadLine())

                            ' Found a workflow name 
                            If ln <> "" Then
                                ' Only a non-empty line starting with "[" opens a workflow. Other
                                ' lines between sections are skipped.
                                If ln.Substring(0, 1) = "[" Then

                                    ' Local constants restart at 1 for each workflow, so their
                                    ' names are unique only together with wf.Index.
                                    GCcounter = 0

                                    ' Initialize a new workflow object
                                    wf = New clsWorkflow
                                    ' The comment array starts with one element at index 0, so the
                                    ' first COMMENT line fills it without growing the array.
                                    wf.Comments = New CommentType(0) {}

                                    ' Set the name (remove the leading and trailing brackets)
                                    wf.Name = CorrectName(Regex.Replace(ln, "^\[(.+)\]$", "$1"))

                                    ' Trigger state and the comment counter are reset per
                                    ' workflow, so FTP or DB settings never carry over to the next
                                    ' section.
                                    Trigger = False
                                    TriggerData = ""
                                    TriggerType = ""
                                    CommentCounter = 1

                                    ' Cycle through the workflow settings
                                    Do While ln <> ""

                                        ' Find the next record
                                        ln = CommandInterpreter(sr.ReadLine())

                                        ' Match configuration format
                                        s = Regex.Replace(ln, "^([^=]+)=(.*)", "$1").ToUpper
                                        ' The section loop reads until an empty line. The header
                                        ' line is non-empty, so at least one line is always read
                                        ' after it.
                                        x = Regex.Replace(ln, "^([^=]+)=(.*)", "$2")

                                        ' Convert it to the latest version
                                        Select Case s

                                            Case "DESCRIPTION"
                                                wf.Description = CorrectName(x)

                                            Case "TRIGGER"

                                                ' TIME maps to scheduled and FILE to hotfolder. FTP
                                                ' and DB also map to scheduled, but they set Trigger
                                                ' and seed TriggerData with a type prefix such as
                                                ' "FTP]|[". TriggerData is assigned here rather than
                                                ' appended to, so settings lines placed before
                                                ' TRIGGER in a section are discarded. Unknown values
                                                ' leave the trigger unchanged.
                                                Select Case x

                                                    Case "TIME"
                                                        wf.Trigger = enumTrigger.eScheduled

                                                    Case "FILE"
                                                        wf.Trigger = enumTrigger.eHotfolder

                                                    Case "FTP"
                                                        wf.Trigger = enumTrigger.eScheduled
                                                        TriggerData = "FTP]|["
                                                        TriggerType = "FTP"
                                                        Trigger = True

                                                    Case "DB"
                                                        wf.Trigger = enumTrigger.eScheduled
                                                        TriggerData = "QUERY]|["
                                                        TriggerType = "QUERY"
                                                        Trigger = True

                                                End Select

                                            Case "RUNDAYS"
                                                wf.RunDays = x

                                            Case "RUNTIME"
                                                wf.RunTime = x

                                            Case "SCRIPTINFO"
                                                ' "}|{" sequences become line breaks before
                                                ' CorrectName runs, and ScriptInfo is set only when
                                                ' the result is not Nothing.
                                                If CorrectName(Replace(x, "}|{", vbCrLf)) IsNot Nothing Then
                                                    wf.ScriptInfo = CorrectName(Replace(x, "}|{", vbCrLf))
                                                End If

                                            Case "SCANDIRECTORY"
                                                wf.ScanDirectory = x

                                            Case "INCLUDESUBDIR"
                                                wf.IncludeSubdir = CBool(x)

                                            Case "DIRECTORYTRIGGER"
                                                wf.DirectoryTrigger = CBool(x)

                                            Case "USEARCHIVEBIT"
                                                wf.UseArchiveBit = CBool(x)

                                            Case "ARCHIVEBITOPTION"
                                                ' Only "1" selects ArchiveBitOff. Every other value,
                                                ' including an empty one, selects ArchiveBitOn.
                                                If x = "1" Then
                                                    wf.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOff
                                                Else
                                                    wf.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn
                                                End If

                                            Case "INCLUDEHIDDEN"
                                                wf.IncludeHiddenFiles = CBool(x)

                                            Case "FILEORDER"

                                                ' Unrecognised sort codes keep whatever
                                                ' FileSortOrder the new workflow already had.
                                                Select Case x

                                                    Case "OLDEST"
                                                        wf.FileSortOrder = enumFileOrder.OldestFirst

                                                    Case "NEWEST"
                                                        wf.FileSortOrder = enumFileOrder.NewestFirst

                                                    Case "BIGGEST"
                                                        wf.FileSortOrder = enumFileOrder.BiggestFirst

                                                    Case "SMALLEST"
                                                        wf.FileSortOrder = enumFileOrder.SmallestFirst

                                                    Case "NAMEA"
                                                        wf.FileSortOrder = enumFileOrder.FilenameAZ

                                                    Case "NAMED"
                                                        wf.FileSortOrder = enumFileOrder.FilenameZA

                                                    Case Else
                                                        ' Nothing

                                                End Select


                                            Case "INPUTFILTER"
                                                wf.InputFilter = x

                                            Case "REJECTFILTER"
                                                wf.RejectFilter = x

                                            ' Each of the three reject keys sets RejectedOption
                                            ' only when its value is "1", so the last such key in
                                            ' the section wins.
                                            Case "SKIPREJECTED"
                                                If x = "1" Then wf.RejectedOption = enumRejectedOption.Skip

                                            Case "REMOVEREJECTED"
                                                If x = "1" Then wf.RejectedOption = enumRejectedOption.Remove

                                            Case "MOVEREJECTED"
                                                If x = "1" Then wf.RejectedOption = enumRejectedOption.Move

                                            Case "MOVEREJECTEDDIRECTORY"
                                                wf.RejectedDirectory = x

                                            Case "INTERVAL"
                                                ' A value ending in ":DAY" is stored as the marker
                                                ' "*FIXED*", with its first 12 characters kept in
                                                ' Fixed. Any other value is copied to Interval
                                                ' unchanged.
                                                If Right(x, 4) = ":DAY" Then
                                                    wf.Interval = "*FIXED*"
                                                    wf.Fixed = Left(x, 12)
                                                Else
                                                    wf.Interval = x
                                                End If

                                            Case "STABLETIMER"
                                                ' CInt here and Int32.Parse below throw on
                                                ' non-numeric text, which ends the whole import in
                                                ' the Catch with this line shown.
                                                wf.StableTimer = CInt(x)

                                            Case "STOPONERROR"
                                                wf.StopOnError = Int32.Parse(x)

                                            Case "AUTOLOG"
                                                wf.AutoLog = CBool(x)

                                            Case "PROCESSLOCKED"
                                                wf.ProcessLockedFiles = CBool(x)

                                            Case "SINGLEFILEHANDLING"
                                                wf.SingleFileHandling = CBool(x)

                                            Case "CONSTANT"
                                                ' Import workflow constants as local constants

                                                If x = "" Then
                                                Else
                                                    GCcounter = GCcounter + 1

                                                    oVar = New clsVariable
                                                    ' For example, the second non-empty constant of a
                                                    ' workflow with Index 3 becomes "LC_3_2", read-only,
                                                    ' in the Local Constants group.
                                                    oVar.varName = "LC_" & wf.Index.ToString & "_" & GCcounter.ToString
                                                    oVar.varValue = x
                                                    oVar.varReadOnly = True
                                                    oVar.varGroup = "Local Constants"
                                                    oVar.varDescription = "Imported Local Constant"
                                                    gVariables.Add(oVar, oVar.varName)
                                                End If

                                            Case "COMMAND"
                                                ' vCmd(0) is the command name and vCmd(1) an integer
                                                ' tag. Comment commands are skipped with Continue
                                                ' Do, which restarts the section loop and bypasses
                                                ' the abort check for that line.
                                                Dim vCmd() As String = Split(x, "]~[", , CompareMethod.Text)

                                                ' Do not convert comments
                                                If vCmd(0).ToUpper = "COMMENT" Then Continue Do

                                                ' The counter is raised before ReDim Preserve, so
                                                ' commands occupy indices from 1 upward and this
                                                ' code never fills element 0.
                                                wf.CommandsCounter += 1
                                                CommandCounter = wf.CommandsCounter
                                                ReDim Preserve wf.Commands(wf.CommandsCounter)

                                                ' The tag is parsed before vCmd is replaced by the
                                                ' array that ReorderCommandData returns.
                                                wf.Commands(wf.CommandsCounter).iTag = Int32.Parse(vCmd(1))
                                                vCmd = ReorderCommandData(vCmd)
                                                wf.Commands(wf.CommandsCounter).Command = vCmd(0)
                                                wf.Commands(wf.CommandsCounter).Label = vCmd(0)
                                                ' Data is built by InitNewCommands from the
                                                ' reordered parts. The variable conversion below
                                                ' rewrites only this Data string.
                                                wf.Commands(wf.CommandsCounter).Data = InitNewCommands(vCmd)

                                                ' Convert variables
                                                For Q = 1 To 15
                                                    ' Contains is a plain substring test, so data
                                                    ' holding "LV12" also satisfies the test for Q=1. In
                                                    ' that case a local variable is created, but no
                                                    ' "<LV1>" text is replaced.
                                                    If wf.Commands(wf.CommandsCounter).Data.Contains("LV" & Q.ToString) Or wf.Commands(wf.CommandsCounter).Data.Contains("<LV" & Q.ToString & ">") Then

                                                        ' Make sure the variable exists
                                                        If varExists("LV_" & wf.Index.ToString & "_" & Q.ToString) = False Then
                                                            oVar = New clsVariable
                                                            oVar.varName = "LV_" & wf.Index.ToString & "_" & Q.ToString
                                                            oVar.varReadOnly = False
                                                            oVar.varGroup = "Local Variables"
                                                            oVar.varDescription = "Created by import"
                                                            gVariables.Add(oVar, oVar.varName)
                                                        End If

                                                        ' With start 1, the default count and a binary
                                                        ' compare, every "<LV3>" becomes "<LV_5_3>" when
                                                        ' wf.Index is 5. The match is case-sensitive, so
                                                        ' "<lv3>" stays unchanged.
                                                        wf.Commands(wf.CommandsCounter).Data = Replace(wf.Commands(wf.CommandsCounter).Data, "<LV" & Q.ToString & ">", "<LV_" & wf.Index.ToString & "_" & Q.ToString & ">", 1, , CompareMethod.Binary)
                                                    End If

                                                    ' LC references are renamed without a check or
                                                    ' creation step. They point at the LC_<index>_<n>
                                                    ' names made by the CONSTANT case.
                                                    wf.Commands(wf.CommandsCounter).Data = Replace(wf.Commands(wf.CommandsCounter).Data, "<LC" & Q.ToString & ">", "<LC_" & wf.Index.ToString & "_" & Q.ToString & ">", 1, , CompareMethod.Binary)

                                                Next


                                            Case "ENABLED"

                                                ' Values other than "0" to "3" leave Enabled at its
                                                ' initial value.
                                                Select Case x

                                                    Case "0"
                                                        wf.Enabled = enumEnabled.eDisabled

                                                    Case "1"
                                                        wf.Enabled = enumEnabled.eEnabled

                                                    Case "2"
                                                        wf.Enabled = enumEnabled.eStandby

                                                    Case "3"
                                                        wf.Enabled = enumEnabled.eSeparator

                                                End Select


                                            Case "COMMENT"
                                                ' The fields are top, bottom, left, right, text and
                                                ' colour, and at least six are needed or an
                                                ' IndexOutOfRangeException reaches the Catch.
                                                sComment = Split(x, "]~[", , CompareMethod.Text)

                                                ' The array grows by one per comment, so after n
                                                ' comments it holds indices 0 to n-1.
                                                ReDim Preserve wf.Comments(CommentCounter - 1)

                                                ' Coordinates are divided by 3.2 and truncated by
                                                ' Int. For example, left 160 and right 480 give
                                                ' lLeft 50 and lWidth 100. A top of 33 gives lTop
                                                ' 10.
                                                wf.Comments(CommentCounter - 1).lLeft = Int(Integer.Parse(sComment(2)) / 3.2)
                                                wf.Comments(CommentCounter - 1).lTop = Int(Integer.Parse(sComment(0)) / 3.2)
                                                wf.Comments(CommentCounter - 1).lWidth = Int((Integer.Parse(sComment(3)) - Integer.Parse(sComment(2))) / 3.2)
                                                wf.Comments(CommentCounter - 1).lHeight = Int((Integer.Parse(sComment(1)) - Integer.Parse(sComment(0))) / 3.2)
                                                wf.Comments(CommentCounter - 1).CommentText = sComment(4).Replace(">|<", vbCrLf)
                                                wf.Comments(CommentCounter - 1).lColor = ConvertCommentColor(sComment(5))
                                                wf.Comments(CommentCounter - 1).lHorizontal = 0
                                                wf.Comments(CommentCounter - 1).lVertical = 0
                                                ' Comments are numbered after the commands read so
                                                ' far. With four commands followed by two comments,
                                                ' the comments receive lIndex 5 and 6. A later
                                                ' COMMAND resets CommandCounter to
                                                ' wf.CommandsCounter.
                                                wf.Comments(CommentCounter - 1).lIndex = CommandCounter + 1

                                                CommandCounter = CommandCounter + 1
                                                CommentCounter = CommentCounter + 1

                                            Case "DIAGRAM"
                                                ' The diagram text is passed through ConvertDiagram,
                                                ' while CONNECTIONS below is stored unchanged.
                                                wf.WorkflowDiagram = ConvertDiagram(x)

                                            Case "CONNECTIONS"
                                                wf.WorkflowConnections = x

                                            Case "FTPSETTINGS"

                                                If x <> "" Then
                                                    ' At least eight "]|[" fields are required. They are
                                                    ' emitted in the order 0, 2, 3, 1, 4, 5, 6, then the
                                                    ' literal 30, then field 7, then a fixed run of
                                                    ' default fields, each followed by "]|[".
                                                    TriggerData = TriggerData & Split(x, "]|[", , CompareMethod.Text)(0) & "]|[" & _
                                                                    Split(x, "]|[", , CompareMethod.Text)(2) & "]|[" & _
                                                                    Split(x, "]|[", , CompareMethod.Text)(3) & "]|[" & _
                                                                    Split(x, "]|[", , CompareMethod.Text)(1) & "]|[" & _
                                                                    Split(x, "]|[", , CompareMethod.Text)(4) & "]|[" & _
                                                                    Split(x, "]|[", , CompareMethod.Text)(5) & "]|[" & _
                                                                    Split(x, "]|[", , CompareMethod.Text)(6) & "]|[30]|[" & _
                                                                    Split(x, "]|[", , CompareMethod.Text)(7) & "]|[0]|[]|[None]|[0]|[0]|[0]|[]|[]|["
                                                End If

                                            Case "PROXYSETUP"

                                                If x <> "" Then

                                                    ' Codes 0 to 7 map to proxy type names, and codes 4
                                                    ' and 5 both give "USER". Any other code appends no
                                                    ' type field, which shifts every later field of
                                                    ' TriggerData by one position.
                                                    Select Case Split(x, "]|[", , CompareMethod.Text)(0)

                                                        Case "0"
                                                            TriggerData = TriggerData & "None]|["

                                                        Case "1"
                                                            TriggerData = TriggerData & "Socks V4]|["

                                                        Case "2"
                                                            TriggerData = TriggerData & "Socks V5]|["

                                                        Case "3"
                                                            TriggerData = TriggerData & "SITE Hostname]|["

                                                        Case "4"
                                                            TriggerData = TriggerData & "USER]|["

                                                        Case "5"
                                                            TriggerData = TriggerData & "USER]|["

                                                        Case "6"
                                                            TriggerData = TriggerData & "OPEN]|["

                                                        Case "7"
                                                            TriggerData = TriggerData & "Pipe]|["


                                                    End Select

                                                    ' Fields 1 to 4 follow the proxy type. The last
                                                    ' field has no trailing delimiter, so a DBSETTINGS
                                                    ' value appended afterwards joins onto it.
                                                    TriggerData = TriggerData & Split(x, "]|[", , CompareMethod.Text)(1) & "]|[" & _
                                                                                Split(x, "]|[", , CompareMethod.Text)(2) & "]|[" & _
                                                                                Split(x, "]|[", , CompareMethod.Text)(3) & "]|[" & _
                                                                                Split(x, "]|[", , CompareMethod.Text)(4)

                                                End If

                                            Case "DBSETTINGS"

                                                If x <> "" Then

                                                    ' Field 0 selects the driver. Each driver writes a
                                                    ' fixed-width block in which only a few positions
                                                    ' come from the source fields. Drivers other than
                                                    ' odbc, oracle and access append no block, but the
                                                    ' common fields below are still added.
                                                    Select Case Split(x, "]|[", , CompareMethod.Text)(0)

                                                        Case "odbc"

                                                            ' A DSN field containing "PRESET:" is written as a
                                                            ' preset database. The preset's name is appended
                                                            ' near the end of the string.
                                                            If Split(x, "]|[", , CompareMethod.Text)(1).Contains("PRESET:") Then
                                                                ' Preset database
                                                                TriggerData = TriggerData & "Preset Database]|[]|[" & Split(x, "]|[", , CompareMethod.Text)(2) & "]|[" & Split(x, "]|[", , CompareMethod.Text)(3) & "]|[" & Split(x, "]|[", , CompareMethod.Text)(4) & "]|[]|[]|[]|[_$PW$_]|[1]|[0]|[]|[]|[_$PW$_]|[0]|[]|["
                                                            Else
                                                                ' ODBC database
                                                                TriggerData = TriggerData & "ODBC]|[" & Split(x, "]|[", , CompareMethod.Text)(1) & "]|[" & Split(x, "]|[", , CompareMethod.Text)(2) & "]|[" & Split(x, "]|[", , CompareMethod.Text)(3) & "]|[" & Split(x, "]|[", , CompareMethod.Text)(4) & "]|[]|[]|[]|[_$PW$_]|[1]|[0]|[]|[]|[_$PW$_]|[0]|[]|["
                                                            End If

                                                        Case "oracle"
                                                            TriggerData = TriggerData & "Oracle]|[]|[]|[_$PW$_]|[]|[]|[]|[]|[_$PW$_]|[1]|[0]|[" & Split(x, "]|[", , CompareMethod.Text)(4) & "]|[" & Split(x, "]|[", , CompareMethod.Text)(2) & "]|[" & Split(x, "]|[", , CompareMethod.Text)(3) & "]|[0]|[]|["

                                                        Case "access"
                                                            TriggerData = TriggerData & "MS-Access]|[]|[]|[_$PW$_]|[]|[]|[]|[]|[_$PW$_]|[1]|[0]|[]|[]|[_$PW$_]|[0]|[" & Split(x, "]|[", , CompareMethod.Text)(1) & "]|["

                                                    End Select


                                                    ' Field 5 has its ">|<" separators changed to "}|{"
                                                    ' before it is appended. Field 6 is the row mode and
                                                    ' decides the layout that follows.
                                                    TriggerData = TriggerData & Split(x, "]|[", , CompareMethod.Text)(5).Replace(">|<", "}|{") & "]|[" & Split(x, "]|[", , CompareMethod.Text)(6) & "]|["

                                                    ' NUMREC writes fields 8 and 7 followed by three
                                                    ' empty slots, while COLDATA writes two empty slots
                                                    ' followed by fields 7, 8 and 9. Both fill five
                                                    ' slots, and other modes add none. COLDATA needs ten
                                                    ' fields and NUMREC nine.
                                                    Select Case Split(x, "]|[", , CompareMethod.Text)(6)

                                                        Case "NUMREC"
                                                            TriggerData = TriggerData & Split(x, "]|[", , CompareMethod.Text)(8) & "]|[" & Split(x, "]|[", , CompareMethod.Text)(7) & "]|[]|[]|[]|["

                                                        Case "COLDATA"
                                                            TriggerData = TriggerData & "]|[]|[" & Split(x, "]|[", , CompareMethod.Text)(7) & "]|[" & Split(x, "]|[", , CompareMethod.Text)(8) & "]|[" & Split(x, "]|[", , CompareMethod.Text)(9) & "]|["

                                                    End Select

                                                    ' Two fixed numeric fields, 30 and 300, are appended
                                                    ' for every database trigger.
                                                    TriggerData = TriggerData & "30]|[300]|["

                                                    If Split(x, "]|[", , CompareMethod.Text)(1).Contains("PRESET:") Then
                                                        ' The text between the first and second colon is
                                                        ' taken, so "PRESET:MAIN" gives "MAIN". The string
                                                        ' always ends with a final "0" field that has no
                                                        ' trailing delimiter.
                                                        TriggerData = TriggerData & Split(x, "]|[", , CompareMethod.Text)(1).Split(":"c)(1) & "]|[0"
                                                    Else
                                                        TriggerData = TriggerData & "]|[0"
                                                    End If

                                                End If

                                        End Select


                                        ' Allow other events (abort function, repaint, etc.)
                                        MainDoEvents()

                                        If frmImport.bAbort = True Then
                                            Exit Function
                                        End If


                                    Loop


                                    ' An FTP or DB trigger takes precedence over hotfolder. A
                                    ' hotfolder gets a single "Hotfolder" entry with data "setup",
                                    ' and a plain TIME trigger gets no entry in Triggers.
                                    If Trigger = True Then
                                        ReDim wf.Triggers(0)
                                        wf.Triggers(0).Trigger = TriggerType
                                        wf.Triggers(0).Label = TriggerType
                                        wf.Triggers(0).Enabled = 1
                                        wf.Triggers(0).xPos = 32
                                        wf.Triggers(0).yPos = 2
                                        wf.Triggers(0).Data = TriggerData

                                    ElseIf wf.Trigger = enumTrigger.eHotfolder Then
                                        ReDim wf.Triggers(0)
                                        wf.Triggers(0).Trigger = "Hotfolder"
                                        wf.Triggers(0).Label = "Hotfolder"
                                        wf.Triggers(0).Enabled = 1
                                        wf.Triggers(0).xPos = 32
                                        wf.Triggers(0).yPos = 2
                                        wf.Triggers(0).Data = "setup"
                                    End If


                                    ' Convertion is done - Save new workflow
                                    gWorkflows.Add(wf, wf.Index)
                                    ' The workflow is stored under wf.Index, and a duplicate key
                                    ' throws. Exit Do then returns to the outer loop, which starts
                                    ' a new scan for the next section header.
                                    Exit Do

                                End If
                            End If


                            ' Allow other events (abort function, repaint, etc.)
                            MainDoEvents()

                            If frmImport.bAbort = True Then
                                Exit Function
                            End If


                        Loop


                    Else
                        ' Reached when the file has no [CONFIGURATION] line. The globals have
                        ' already been reset and the function returns False.
                        MessageBox.Show("Configuration does not appear to be valid!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Function
                    End If


                    ' Allow other events (abort function, repaint, etc.)
                    MainDoEvents()

                    ' The abort check repeats between workflow sections, so an abort keeps the
                    ' workflows already added to gWorkflows.
                    If frmImport.bAbort = True Then
                        Exit Function
                    End If

                Loop Until sr.EndOfStream


            End Using


            ' Reached when the file ends cleanly, either between sections or right after a
            ' workflow's last line.
            Return True

        Catch ex As Exception
            ' The error message includes the last line read. LogImport is then called with an
            ' empty string, and False is returned with the globals left partly rebuilt.
            MessageBox.Show(ex.Message & vbNewLine & vbNewLine & ln, "Import", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogImport("")
            Return False
        End Try


    End Function


End Module
