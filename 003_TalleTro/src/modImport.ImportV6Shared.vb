' Loads a shared configuration from an INI-style text file into the application's global state:
' settings and shared user variables, database presets, and a list of shared workflows with their
' commands, comments and triggers. One forward-only StreamReader is read in three passes that must
' find their sections in file order: the [CONFIGURATION] block, then the [DATABASES] block, then
' every later bracketed header as a workflow. After the first two passes, the PAIRED* values from
' the configuration block override the preset named "PAIRING". Results go into shared globals such
' as gConfiguration, gDatabasePresets, gPresetList, gVariablesShared, gVariables and gWorkflows.
' After each line the import calls MainDoEvents and checks frmImport.bAbort, and it stops early
' when that flag is set.
Imports System.IO
Imports System.Text.RegularExpressions
Imports ComponentOwl.BetterListView

Partial Module modImport
    ''' <summary>
    ''' strInifile is the path of the file to import. Nothing is returned: every result lands in the
    ''' globals, and problems are reported through message boxes rather than to the caller.
    ''' </summary>
    Friend Sub ImportV6shared(ByVal strInifile As String)
        ' Any parse failure lands in the Catch at the end and stops the rest of the import.
        ' Examples are CBool or Integer.Parse on text that is not a number or boolean, a split
        ' line with too few fields, or a duplicate collection key. Whatever was added before the
        ' failure stays in the globals.
        Try
            Dim strLine As String
            Dim strItem As String, strData As String
            Dim myWorkflow As clsWorkflow = New clsWorkflow
            Dim myVariable As clsVariable = New clsVariable
            Dim myVarGroup As clsGroups = New clsGroups
            ' Holds the last command number of the workflow being read and is bumped by each
            ' COMMENT line. Comment indexes therefore continue after the command numbers: three
            ' commands followed by two comments give the comments lIndex 4 and 5. It is reassigned
            ' only at COMMAND lines, not when a new workflow starts.
            Dim intCommandsCounter As Integer
            Dim i As Integer
            ' Set only when the [CONFIGURATION] header is found, whatever the PAIRING value says.
            ' The workflow pass runs only when it is True; otherwise the import ends with the "not
            ' valid" message.
            Dim PairingActive As Boolean
            ' One-based number of the next comment slot. The Comments array is written at
            ' lComments - 1, so the first comment uses slot 0.
            Dim lComments As Integer
            Dim fs As StreamReader

            ' Trigger state for one workflow. TRIGGER starts strTriggers, FTPSETTINGS, PROXYSETUP
            ' and DBSETTINGS append to it, and after the workflow's blank line it becomes the Data
            ' of the single trigger.
            Dim strTriggers As String
            Dim bIsTriggered As Boolean
            Dim strTriggerType As String
            ' These stay Nothing until their key is seen, so the override pass after [DATABASES]
            ' can tell "absent" from "present". A present but empty PAIREDDSN, PAIREDUID,
            ' PAIREDPWD or PAIREDDB still overrides with an empty string; only PAIREDTIMEOUT
            ' ignores empty values.
            Dim strPairedDSN As String = Nothing
            Dim strPairedUID As String = Nothing
            Dim strPairedPWD As String = Nothing
            Dim strPairedDB As String = Nothing
            Dim strPairedTimeout As String = Nothing

            intCommandsCounter = 0

            If FileExists(strInifile) = True Then
                ' The configuration pass increments this for each USERDEFINEDVARIABLE. It is reset
                ' to 0 at every workflow header, so inside a workflow it numbers the non-empty
                ' CONSTANT lines from 1.
                Dim intLocalVariables As Integer

                LogImport("Importing configuration...")

                'open Ini file
                fs = New StreamReader(strInifile, System.Text.Encoding.Default)

                ' The Finally disposes the reader on every way out of the passes: normal end, Exit
                ' Sub on abort or on a missing configuration section, and exceptions that then go
                ' on to the outer Catch.
                Try
                    'startup
                    gStartup = False

                    ' Create the collections
                    gDatabasePresets = New Collection
                    gPresetList = New Collection
                    gVariablesShared = New Collection

                    ' This group name must equal the varGroup string given to each imported shared
                    ' variable below, because that string is how a variable is tied to this group.
                    myVarGroup = New clsGroups
                    myVarGroup.varName = "Shared User Defined Variables"
                    myVarGroup.varDescription = "Imported Shared User Defined Variables"
                    gVarGroups.Add(myVarGroup)

                    Dim wf As clsWorkflow = Nothing
                    LoadDiagram(wf, True)

                    ' The selection and the list view are cleared before the passes so that
                    ' nothing from the previous state stays shown while the globals are refilled.
                    gSelectedWorkflow = Nothing
                    frmMain.myView.Items.Clear()
                    ' First pass: lines are thrown away until one equals "[CONFIGURATION]" exactly
                    ' after CommandInterpreter. If the header never appears, this loop consumes
                    ' the whole file, the [DATABASES] pass finds nothing, and PairingActive stays
                    ' False.
                    Do Until fs.EndOfStream
                        strLine = CommandInterpreter(fs.ReadLine)
                        If strLine = "[CONFIGURATION]" Then
                            PairingActive = True
                            ' The section ends at its first blank line. That blank line is still
                            ' parsed once, but it yields an empty key that matches no case.
                            Do Until strLine = ""
                                strLine = CommandInterpreter(fs.ReadLine)
                                ' The first "=" splits key and value. "Pairing=True" gives strItem
                                ' "PAIRING" and strData "True". A line without "=" is not matched
                                ' by the pattern, so both values are the whole line, with the key
                                ' upper-cased.
                                strItem = Regex.Replace(strLine, "^([^=]+)=(.*)", "$1").ToUpper
                                strData = Regex.Replace(strLine, "^([^=]+)=(.*)", "$2")
                                ' Keys are compared after upper-casing, so their case in the file
                                ' does not matter. Keys not listed here are ignored.
                                Select Case strItem
                                    Case "SHOWCOMMANDIDENTIFIERS"
                                        ' CBool on a string accepts "True"/"False" in any case and
                                        ' numeric text such as "1" or "0". Any other text throws
                                        ' and ends the import through the outer Catch.
                                        gConfiguration.ShowCommandIdentifier = CBool(strData)
                                    Case "PAIRING"
                                        gConfiguration.Pairing = CBool(strData)
                                    Case "PAIREDDAEMONS"
                                        gConfiguration.PairedDaemons = strData
                                    Case "PAIREDDSN"
                                        strPairedDSN = strData
                                    Case "PAIREDUID"
                                        strPairedUID = strData
                                    Case "PAIREDPWD"
                                        strPairedPWD = strData
                                    Case "PAIREDDB"
                                        strPairedDB = strData
                                    Case "PAIREDTIMEOUT"
                                        If strData <> "" Then
                                            strPairedTimeout = strData
                                        End If
                                    Case "PAIREDHASHINGTABLE"
                                        gConfiguration.PairedHashingTable = strData
                                    Case "PAIREDPARTNERTABLE"
                                        gConfiguration.PairedPartnerTable = strData
                                    Case "PAIREDFAILOPTION"
                                        ' Values are matched case-sensitively. Anything other than
                                        ' exactly DISABLE, STOP or RESTART, including an empty
                                        ' value, falls back to the disable option.
                                        Select Case strData
                                            Case "DISABLE"
                                                gConfiguration.PairedFailOption = enumPairedFailOption.optionDisable
                                            Case "STOP"
                                                gConfiguration.PairedFailOption = enumPairedFailOption.optionStop
                                            Case "RESTART"
                                                gConfiguration.PairedFailOption = enumPairedFailOption.optionRestart
                                            Case Else
                                                gConfiguration.PairedFailOption = enumPairedFailOption.optionDisable
                                        End Select
                                    Case "PAIREDRESTARTDELAY"
                                        ' CShort requires a number that fits in Int16 (-32768 to
                                        ' 32767); a larger value raises an overflow that ends the
                                        ' import.
                                        gConfiguration.PairedRestartDelay = CShort(strData)
                                    ' The value has the form "<NAME>~value". "<CUSTOMER>~ACME"
                                    ' gives name CUSTOMER and value ACME. A value with no "~", or
                                    ' with more than one, leaves varValue unset.
                                    Case "USERDEFINEDVARIABLE"
                                        intLocalVariables += 1
                                        myVariable = New clsVariable
                                        ' The greedy pattern strips the outer angle brackets. A
                                        ' name written without brackets is kept as it is.
                                        myVariable.varName = Regex.Replace(strData.Split("~"c)(0), "<(.*)>", "$1")
                                        If strData.Split("~"c).Length = 2 Then
                                            myVariable.varValue = strData.Split("~"c)(1)
                                        End If
                                        myVariable.varReadOnly = False
                                        myVariable.varGroup = "Shared User Defined Variables"
                                        myVariable.varDescription = "Imported Shared User Defined Variable"
                                        ' The name is the collection key, so a repeated variable
                                        ' name throws on Add and stops the import. Visual Basic
                                        ' Collection keys are compared without regard to case.
                                        gVariablesShared.Add(myVariable, myVariable.varName)
                                End Select
                            Loop
                            ' Only the first [CONFIGURATION] block is read. The reader is left
                            ' just past its blank line, which is where the [DATABASES] search
                            ' starts.
                            Exit Do
                        End If
                        MainDoEvents()
                        ' The abort flag is checked once per line while searching for the header,
                        ' not inside the section. Exit Sub still runs the Finally that disposes
                        ' the reader.
                        If frmImport.bAbort Then
                            Exit Sub
                        End If
                    Loop

                    ' Second pass: it continues from the current reader position, so a [DATABASES]
                    ' block placed before [CONFIGURATION] has already been consumed and is never
                    ' seen.
                    Do Until fs.EndOfStream
                        strLine = CommandInterpreter(fs.ReadLine)
                        If strLine = "[DATABASES]" Then
                            Do Until strLine = ""
                                strLine = CommandInterpreter(fs.ReadLine)
                                strItem = Regex.Replace(strLine, "^([^=]+)=(.*)", "$1").ToUpper
                                strData = Regex.Replace(strLine, "^([^=]+)=(.*)", "$2")
                                If strItem = "DATABASE" Then
                                    ' Fields are separated by ">|<": 0 name, 1 driver code, 3 DSN,
                                    ' 4 user, 5 password, 6 database, 7 timeout; field 2 is not
                                    ' read. For example
                                    ' "Sales>|<2>|<x>|<SalesDSN>|<u>|<p>|<SALESDB>|<30" gives an
                                    ' ODBC preset "Sales" with a 30 timeout.
                                    Dim csv As String() = Split(strData, ">|<", , CompareMethod.Text)
                                    Dim o As clsDBpreset = New clsDBpreset
                                    o.dbName = csv(0)
                                    ' Code "2" is ODBC and "3" is Oracle, which takes no DSN. Any
                                    ' other code leaves the driver and connection fields at
                                    ' whatever a new clsDBpreset holds.
                                    Select Case csv(1)
                                        Case "2"
                                            o.dbDriver = DatabaseDriver.dbOdbc
                                            o.dbDSN = csv(3)
                                            o.dbUID = csv(4)
                                            o.dbPWD = csv(5)
                                            o.dbDB = csv(6)
                                        Case "3"
                                            o.dbDriver = DatabaseDriver.dbOracle
                                            o.dbUID = csv(4)
                                            o.dbPWD = csv(5)
                                            o.dbDB = csv(6)
                                    End Select
                                    ' Field 7 is parsed whatever the driver code is, so every
                                    ' DATABASE line needs at least eight fields and a whole number
                                    ' there.
                                    o.dbConnectionTimeout = Integer.Parse(csv(7))
                                    ' Presets are keyed by name, so a duplicate name throws.
                                    ' gPresetList keeps only the names, under the same keys.
                                    gDatabasePresets.Add(o, o.dbName)
                                    gPresetList.Add(o.dbName, o.dbName)
                                End If
                            Loop
                            Exit Do
                        End If
                        MainDoEvents()
                        If frmImport.bAbort Then
                            Exit Sub
                        End If
                    Loop

                    ' Only the first preset whose name is "PAIRING" is changed. If there is none,
                    ' the PAIRED* values read earlier are silently dropped. A DSN override also
                    ' forces the driver to ODBC, even if the preset was Oracle.
                    For Each objDBpreset As clsDBpreset In gDatabasePresets
                        If objDBpreset.dbName = "PAIRING" Then
                            If strPairedDSN IsNot Nothing Then
                                objDBpreset.dbDriver = DatabaseDriver.dbOdbc
                                objDBpreset.dbDSN = strPairedDSN
                            End If
                            If strPairedUID IsNot Nothing Then objDBpreset.dbUID = strPairedUID
                            If strPairedPWD IsNot Nothing Then objDBpreset.dbPWD = strPairedPWD
                            If strPairedDB IsNot Nothing Then objDBpreset.dbDB = strPairedDB
                            If strPairedTimeout IsNot Nothing Then objDBpreset.dbConnectionTimeout = Integer.Parse(strPairedTimeout)
                            Exit For
                        End If
                    Next

                    ' Workflows are read only when the configuration header was found; otherwise
                    ' the user is warned and nothing more is imported.
                    If PairingActive Then
                        While fs.EndOfStream = False
                            strLine = CommandInterpreter(fs.ReadLine)
                            ' Blank lines and lines that do not start with "[" are skipped between
                            ' workflows. The Substring call is reached only for non-empty lines.
                            If strLine <> "" Then
                                If strLine.Substring(0, 1) = "[" Then
                                    'begin workflow
                                    intLocalVariables = 0
                                    myWorkflow = New clsWorkflow
                                    ' A fresh one-slot Comments array is created, so the first
                                    ' COMMENT writes slot 0 and later ones grow it with ReDim
                                    ' Preserve.
                                    ReDim myWorkflow.Comments(0)
                                    ' The brackets are stripped before CorrectName. "[Nightly
                                    ' Export]" becomes "Nightly Export".
                                    myWorkflow.Name = CorrectName(Regex.Replace(strLine, "^\[(.+)\]$", "$1"))
                                    myWorkflow.isShared = True
                                    ' Trigger state is reset at each header so that one workflow's
                                    ' FTP or query data never leaks into the next.
                                    strTriggers = ""
                                    strTriggerType = ""
                                    bIsTriggered = False
                                    lComments = 1
                                    ' The header line is non-empty, so the body runs at least
                                    ' once. The loop ends after handling the first blank line,
                                    ' which closes the workflow.
                                    Do While strLine <> ""
                                        strLine = CommandInterpreter(fs.ReadLine)
                                        strItem = Regex.Replace(strLine, "^([^=]+)=(.*)", "$1").ToUpper
                                        strData = Regex.Replace(strLine, "^([^=]+)=(.*)", "$2")
                                        Select Case strItem
                                            Case "DESCRIPTION"
                                                myWorkflow.Description = CorrectName(strData)
                                            Case "TRIGGER"
                                                ' FTP and DB assign the prefix with "=", so TRIGGER
                                                ' has to come before FTPSETTINGS, PROXYSETUP or
                                                ' DBSETTINGS in the workflow; text those keys
                                                ' appended earlier would be overwritten. An unlisted
                                                ' value leaves Trigger unchanged.
                                                Select Case strData
                                                    Case "TIME"
                                                        myWorkflow.Trigger = enumTrigger.eScheduled
                                                    Case "FILE"
                                                        myWorkflow.Trigger = enumTrigger.eHotfolder
                                                    Case "FTP"
                                                        myWorkflow.Trigger = enumTrigger.eScheduled
                                                        strTriggers = "FTP]|["
                                                        strTriggerType = "FTP"
                                                        bIsTriggered = True
                                                    Case "DB"
                                                        myWorkflow.Trigger = enumTrigger.eScheduled
                                                        strTriggers = "QUERY]|["
                                                        strTriggerType = "QUERY"
                                                        bIsTriggered = True
                                                End Select
                                                'triggered workflow: until we design some better way to do it
                                                'we're setting it to be a scheduled workflow, so it can start in case
                                                'the macro has been scheduled with the usual logic to run on some condition,
                                                'while we trick Obterel in executing the triggers by putting
                                                'just one empty trigger on it, so we bypass all the usual logic
                                                'and create the triggers at once
                                            Case "ALIAS"
                                                'no use for the moment
                                            Case "RUNDAYS"
                                                myWorkflow.RunDays = strData
                                            Case "RUNTIME"
                                                myWorkflow.RunTime = strData
                                            Case "SCRIPTINFO"
                                                ' In stored script info "}|{" separates lines and
                                                ' becomes CRLF. The field is assigned only when
                                                ' CorrectName gives back a value other than Nothing.
                                                If CorrectName(Replace(strData, "}|{", vbCrLf)) IsNot Nothing Then
                                                    myWorkflow.ScriptInfo = CorrectName(Replace(strData, "}|{", vbCrLf))
                                                End If
                                            Case "SCANDIRECTORY"
                                                myWorkflow.ScanDirectory = strData
                                            Case "INCLUDESUBDIR"
                                                myWorkflow.IncludeSubdir = CBool(strData)
                                            Case "DIRECTORYTRIGGER"
                                                myWorkflow.DirectoryTrigger = CBool(strData)
                                            Case "USEARCHIVEBIT"
                                                myWorkflow.UseArchiveBit = CBool(strData)
                                            Case "ARCHIVEBITOPTION"
                                                ' Only "1" selects ArchiveBitOff; every other value,
                                                ' including empty, selects ArchiveBitOn.
                                                If strData = "1" Then
                                                    myWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOff
                                                Else
                                                    myWorkflow.ArchiveBitOption = enumArchiveBitOption.ArchiveBitOn
                                                End If
                                            Case "INCLUDEHIDDEN"
                                                myWorkflow.IncludeHiddenFiles = CBool(strData)
                                            Case "FILEORDER"
                                                ' Values are matched exactly; an unknown order
                                                ' leaves FileSortOrder at its current value.
                                                Select Case strData
                                                    Case "OLDEST"
                                                        myWorkflow.FileSortOrder = enumFileOrder.OldestFirst
                                                    Case "NEWEST"
                                                        myWorkflow.FileSortOrder = enumFileOrder.NewestFirst
                                                    Case "BIGGEST"
                                                        myWorkflow.FileSortOrder = enumFileOrder.BiggestFirst
                                                    Case "SMALLEST"
                                                        myWorkflow.FileSortOrder = enumFileOrder.SmallestFirst
                                                    Case "NAMEA"
                                                        myWorkflow.FileSortOrder = enumFileOrder.FilenameAZ
                                                    Case "NAMED"
                                                        myWorkflow.FileSortOrder = enumFileOrder.FilenameZA
                                                End Select
                                            Case "INPUTFILTER"
                                                myWorkflow.InputFilter = strData
                                            Case "REJECTFILTER"
                                                myWorkflow.RejectFilter = strData
                                            Case "SKIPREJECTED"
                                                ' Each of these three keys sets RejectedOption only
                                                ' when its value is "1". If several are "1", the one
                                                ' that comes last in the file wins; "0" leaves the
                                                ' earlier choice alone.
                                                If strData = "1" Then
                                                    myWorkflow.RejectedOption = enumRejectedOption.Skip
                                                End If
                                            Case "REMOVEREJECTED"
                                                If strData = "1" Then
                                                    myWorkflow.RejectedOption = enumRejectedOption.Remove
                                                End If
                                            Case "MOVEREJECTED"
                                                If strData = "1" Then
                                                    myWorkflow.RejectedOption = enumRejectedOption.Move
                                                End If
                                            Case "MOVEREJECTEDDIRECTORY"
                                                myWorkflow.RejectedDirectory = strData
                                            Case "INTERVAL"
                                                ' A value ending in ":DAY" switches the workflow to
                                                ' a fixed schedule that keeps the first twelve
                                                ' characters. "ABCDEFGHIJKL:DAY" gives Interval
                                                ' "*FIXED*" and Fixed "ABCDEFGHIJKL". Any other
                                                ' value is stored as the interval unchanged.
                                                If Right(strData, 4) = ":DAY" Then
                                                    myWorkflow.Interval = "*FIXED*"
                                                    myWorkflow.Fixed = Left(strData, 12)
                                                Else
                                                    myWorkflow.Interval = strData
                                                End If
                                            Case "STABLETIMER"
                                                ' CInt rounds decimal text to even ("2.5" gives 2).
                                                ' Integer.Parse on the next key rejects decimals
                                                ' outright.
                                                myWorkflow.StableTimer = CInt(strData)
                                            Case "STOPONERROR"
                                                myWorkflow.StopOnError = Integer.Parse(strData)
                                            Case "AUTOLOG"
                                                myWorkflow.AutoLog = CBool(strData)
                                            Case "PROCESSLOCKED"
                                                myWorkflow.ProcessLockedFiles = CBool(strData)
                                            Case "SINGLEFILEHANDLING"
                                                myWorkflow.SingleFileHandling = CBool(strData)
                                            ' Empty constants use no number. The first non-empty
                                            ' CONSTANT of a workflow with Index 7 becomes LC_7_1
                                            ' and the second LC_7_2. If a variable with that name
                                            ' already exists, it is kept and the value from the
                                            ' file is discarded.
                                            Case "CONSTANT"
                                                If strData <> "" Then
                                                    intLocalVariables += 1
                                                    If Not varExists("LC_" & myWorkflow.Index & "_" & intLocalVariables.ToString) Then
                                                        'this constant does not exist
                                                        'I can create it
                                                        myVariable = New clsVariable
                                                        myVariable.varName = "LC_" & myWorkflow.Index.ToString & "_" & intLocalVariables.ToString
                                                        myVariable.varValue = strData
                                                        myVariable.varReadOnly = True
                                                        myVariable.varGroup = "Local Constants"
                                                        myVariable.varDescription = "Imported Local Constant"
                                                        gVariables.Add(myVariable, myVariable.varName)
                                                    End If
                                                End If

                                            ' The value is split on "]~[": field 0 is the command
                                            ' name and field 1 its integer tag. A line whose name
                                            ' is COMMENT, in any case, is skipped entirely and
                                            ' takes no command slot.
                                            Case "COMMAND"
                                                Dim csv As String() = Split(strData, "]~[", , CompareMethod.Text)
                                                If csv(0).ToUpper = "COMMENT" Then
                                                    Exit Select
                                                End If
                                                ' Commands are stored from index 1. ReDim Preserve
                                                ' grows the array to the new count, so the third
                                                ' command goes to index 3 and index 0 stays unused.
                                                myWorkflow.CommandsCounter += 1
                                                intCommandsCounter = myWorkflow.CommandsCounter
                                                ReDim Preserve myWorkflow.Commands(myWorkflow.CommandsCounter)
                                                ' The tag is read from the field order in the file,
                                                ' before ReorderCommandData builds the array that
                                                ' supplies the name and the data.
                                                myWorkflow.Commands(myWorkflow.CommandsCounter).iTag = Integer.Parse(csv(1))
                                                csv = ReorderCommandData(csv)
                                                myWorkflow.Commands(myWorkflow.CommandsCounter).Command = csv(0)
                                                myWorkflow.Commands(myWorkflow.CommandsCounter).Label = csv(0)
                                                myWorkflow.Commands(myWorkflow.CommandsCounter).Data = InitNewCommands(csv)
                                                ' Data is scanned for local-variable placeholders 1
                                                ' to 15. For a workflow with Index 7, "<LV3>"
                                                ' creates LV_7_3 if it is missing and is rewritten
                                                ' to "<LV_7_3>". Replace is case-sensitive.
                                                For i = 1 To 15
                                                    If myWorkflow.Commands(myWorkflow.CommandsCounter).Data.Contains("LV" & i.ToString) Or myWorkflow.Commands(myWorkflow.CommandsCounter).Data.Contains("<LV" & i.ToString & ">") Then
                                                        If Not varExists("LV_" & myWorkflow.Index.ToString & "_" & i.ToString) Then
                                                            myVariable = New clsVariable
                                                            myVariable.varName = "LV_" & myWorkflow.Index.ToString & "_" & i.ToString
                                                            myVariable.varReadOnly = False
                                                            myVariable.varGroup = "Local Variables"
                                                            myVariable.varDescription = "Created by import"
                                                            gVariables.Add(myVariable, myVariable.varName)
                                                        End If
                                                        myWorkflow.Commands(myWorkflow.CommandsCounter).Data = Replace(myWorkflow.Commands(myWorkflow.CommandsCounter).Data, "<LV" & i.ToString & ">", "<LV_" & myWorkflow.Index.ToString & "_" & i.ToString & ">")
                                                    End If
                                                    ' "<LCn>" is rewritten for every n from 1 to 15,
                                                    ' with no existence check, to match the LC_<Index>_n
                                                    ' constants made from CONSTANT lines.
                                                    myWorkflow.Commands(myWorkflow.CommandsCounter).Data = Replace(myWorkflow.Commands(myWorkflow.CommandsCounter).Data, "<LC" & i.ToString & ">", "<LC_" & myWorkflow.Index.ToString & "_" & i.ToString & ">")
                                                Next

                                            Case "ENABLED"
                                                ' Codes 0 to 3 map to the four states; any other
                                                ' value leaves Enabled unchanged.
                                                Select Case strData
                                                    Case "0"
                                                        myWorkflow.Enabled = enumEnabled.eDisabled
                                                    Case "1"
                                                        myWorkflow.Enabled = enumEnabled.eEnabled
                                                    Case "2"
                                                        myWorkflow.Enabled = enumEnabled.eStandby
                                                    Case "3"
                                                        myWorkflow.Enabled = enumEnabled.eSeparator
                                                End Select
                                            Case "COMMENT"
                                                ' Fields are top, bottom, left, right, text and
                                                ' color, and the coordinates are divided by 3.2 and
                                                ' floored. Top 320, bottom 640, left 160 and right
                                                ' 800 give lTop 100, lHeight 100, lLeft 50 and
                                                ' lWidth 200. In the text ">|<" becomes a line
                                                ' break.
                                                Dim csv As String() = Split(strData, "]~[", , CompareMethod.Text)
                                                ReDim Preserve myWorkflow.Comments(lComments - 1)
                                                myWorkflow.Comments(lComments - 1).lLeft = CSng(Int(Integer.Parse(csv(2)) / 3.2))
                                                myWorkflow.Comments(lComments - 1).lTop = CSng(Int(Integer.Parse(csv(0)) / 3.2))
                                                myWorkflow.Comments(lComments - 1).lWidth = CSng(Int((Integer.Parse(csv(3)) - Integer.Parse(csv(2))) / 3.2))
                                                myWorkflow.Comments(lComments - 1).lHeight = CSng(Int((Integer.Parse(csv(1)) - Integer.Parse(csv(0))) / 3.2))
                                                myWorkflow.Comments(lComments - 1).CommentText = csv(4).Replace(">|<", vbCrLf)
                                                myWorkflow.Comments(lComments - 1).lColor = ConvertCommentColor(csv(5))
                                                myWorkflow.Comments(lComments - 1).lHorizontal = 0
                                                myWorkflow.Comments(lComments - 1).lVertical = 0
                                                ' The comment takes the next number after the
                                                ' current command counter, and the counter advances
                                                ' so a following comment gets the number after that.
                                                myWorkflow.Comments(lComments - 1).lIndex = intCommandsCounter + 1
                                                intCommandsCounter += 1
                                                lComments += 1
                                            Case "DIAGRAM"
                                                myWorkflow.WorkflowDiagram = ConvertDiagram(strData)
                                            Case "CONNECTIONS"
                                                myWorkflow.WorkflowConnections = strData
                                            Case "FTPSETTINGS"
                                                ' An empty value adds nothing. Otherwise at least
                                                ' eight fields are needed; they are appended in the
                                                ' order 0, 2, 3, 1, 4, 5, 6, then a fixed "30", then
                                                ' field 7, then fixed filler. The string ends with a
                                                ' separator so that PROXYSETUP can follow.
                                                If strData = "" Then Exit Select
                                                Dim csv As String() = Split(strData, MASTER_SEP_5, , CompareMethod.Text)
                                                strTriggers &= csv(0) &
                                                        MASTER_SEP_5 &
                                                        csv(2) &
                                                        MASTER_SEP_5 &
                                                        csv(3) &
                                                        MASTER_SEP_5 &
                                                        csv(1) &
                                                        MASTER_SEP_5 &
                                                        csv(4) &
                                                        MASTER_SEP_5 &
                                                        csv(5) &
                                                        MASTER_SEP_5 &
                                                        csv(6) &
                                                        MASTER_SEP_5 &
                                                        "30" &
                                                        MASTER_SEP_5 &
                                                        csv(7) &
                                                        MASTER_SEP_5 &
                                                        "0" &
                                                        MASTER_SEP_5 &
                                                        MASTER_SEP_5 &
                                                        "None" &
                                                        MASTER_SEP_5 &
                                                        "0" &
                                                        MASTER_SEP_5 &
                                                        "0" &
                                                        MASTER_SEP_5 &
                                                        "0" &
                                                        MASTER_SEP_5 &
                                                        MASTER_SEP_5 &
                                                        MASTER_SEP_5

                                            Case "PROXYSETUP"
                                                If strData = "" Then Exit Select
                                                Dim csv As String() = Split(strData, MASTER_SEP_5, , CompareMethod.Text)
                                                ' Codes 0 to 7 become a label followed by a
                                                ' separator. An unknown code appends no label, which
                                                ' shifts the four fields appended next by one
                                                ' position.
                                                Select Case csv(0)
                                                    Case "0"
                                                        strTriggers &= "None" & MASTER_SEP_5
                                                    Case "1"
                                                        strTriggers &= "Socks V4" & MASTER_SEP_5
                                                    Case "2"
                                                        strTriggers &= "Socks V5" & MASTER_SEP_5
                                                    Case "3"
                                                        strTriggers &= "SITE Hostname" & MASTER_SEP_5
                                                    Case "4"
                                                        strTriggers &= "USER" & MASTER_SEP_5
                                                    Case "5"
                                                        strTriggers &= "USER" & MASTER_SEP_5
                                                    Case "6"
                                                        strTriggers &= "OPEN" & MASTER_SEP_5
                                                    Case "7"
                                                        strTriggers &= "Pipe" & MASTER_SEP_5
                                                End Select
                                                ' Fields 1 to 4 are appended without a trailing
                                                ' separator, so PROXYSETUP has at least five fields
                                                ' and ends the FTP trigger data.
                                                strTriggers &= csv(1) & MASTER_SEP_5 &
                                                        csv(2) & MASTER_SEP_5 &
                                                        csv(3) & MASTER_SEP_5 &
                                                        csv(4)

                                            Case "DBSETTINGS"
                                                If strData <> "" Then
                                                    ' The settings are used only when splitting on "]|["
                                                    ' gives at least nine fields; shorter or empty
                                                    ' values add nothing. Engine names are matched
                                                    ' exactly in lowercase.
                                                    If Split(strData, "]|[", , CompareMethod.Text).Length > 8 Then
                                                        Dim csv As String() = Split(strData, "]|[", , CompareMethod.Text)
                                                        Select Case csv(0)
                                                            Case "odbc"
                                                                If csv(1).Contains("PRESET:") Then
                                                                    strTriggers &= "Preset Database]|[]|[" &
                                                                            csv(2) &
                                                                            "]|[" &
                                                                            csv(3) &
                                                                            "]|[" &
                                                                            csv(4) &
                                                                            "]|[]|[]|[]|[_$PW$_]|[1]|[0]|[]|[]|[_$PW$_]|[0]|[]|["
                                                                    ' Exit Select leaves only the engine Select. The
                                                                    ' shared tail below, with query, mode, timeouts and
                                                                    ' preset name, is still appended.
                                                                    Exit Select
                                                                Else
                                                                    strTriggers &= "ODBC]|[" &
                                                                            csv(1) &
                                                                            "]|[" &
                                                                            csv(2) &
                                                                            "]|[" &
                                                                            csv(3) &
                                                                            "]|[" &
                                                                            csv(4) &
                                                                            "]|[]|[]|[]|[_$PW$_]|[1]|[0]|[]|[]|[_$PW$_]|[0]|[]|["
                                                                End If
                                                            Case "oracle"
                                                                strTriggers &= "Oracle]|[]|[]|[_$PW$_]|[]|[]|[]|[]|[_$PW$_]|[1]|[0]|[" &
                                                                        csv(4) & "]|[" & csv(2) & "]|[" & csv(3) &
                                                                        "]|[0]|[]|["
                                                            Case "access"
                                                                strTriggers &= "MS-Access]|[]|[]|[_$PW$_]|[]|[]|[]|[]|[_$PW$_]|[1]|[0]|[]|[]|[_$PW$_]|[0]|[" &
                                                                        csv(1) & "]|["
                                                        End Select
                                                        ' In the query text ">|<" is turned into "}|{", and
                                                        ' field 6 is copied as the mode that picks the
                                                        ' layout of the next fields.
                                                        strTriggers &= csv(5).Replace(">|<", "}|{") &
                                                            "]|[" &
                                                            csv(6) &
                                                            "]|["
                                                        ' NUMREC appends fields 8 and 7 and then four empty
                                                        ' fields. COLDATA appends two empty fields and then
                                                        ' fields 7, 8 and 9, so it needs ten fields. Any
                                                        ' other mode appends nothing here.
                                                        Select Case csv(6)
                                                            Case "NUMREC"
                                                                strTriggers &= csv(8) & "]|[" & csv(7) & "]|[]|[]|[]|["
                                                            Case "COLDATA"
                                                                strTriggers &=
                                                                        "]|[]|[" & csv(7) & "]|[" &
                                                                        csv(8) & "]|[" & csv(9) & "]|["
                                                        End Select
                                                        strTriggers &= "30]|[300]|[" ' scheduled timeout already defined by interval
                                                        ' For a preset source "PRESET:Sales" the name
                                                        ' "Sales" is appended; otherwise the field is left
                                                        ' empty. Both forms end with "]|[0".
                                                        If csv(1).Contains("PRESET:") Then
                                                            strTriggers &= csv(1).Split(":"c)(1) & "]|[0"
                                                        Else
                                                            strTriggers &= "]|[0"
                                                        End If
                                                    End If


                                                End If
                                        End Select
                                        MainDoEvents()
                                        ' Inside a workflow the abort flag is checked after every
                                        ' line. A workflow that is cut short this way is never
                                        ' added to gWorkflows.
                                        If frmImport.bAbort Then
                                            Exit Sub
                                        End If
                                    Loop
                                    ' FTP and DB workflows get one trigger whose Data is the
                                    ' string built above. Hotfolder workflows get one "Hotfolder"
                                    ' trigger with Data "setup". Other workflows keep whatever
                                    ' Triggers a new clsWorkflow has. In both cases the trigger is
                                    ' enabled and placed at 32, 2.
                                    If bIsTriggered Then
                                        ReDim myWorkflow.Triggers(0)
                                        myWorkflow.Triggers(0).Trigger = strTriggerType
                                        myWorkflow.Triggers(0).Label = strTriggerType
                                        myWorkflow.Triggers(0).Enabled = 1
                                        myWorkflow.Triggers(0).xPos = 32
                                        myWorkflow.Triggers(0).yPos = 2
                                        myWorkflow.Triggers(0).Data = strTriggers
                                    Else
                                        If myWorkflow.Trigger = enumTrigger.eHotfolder Then
                                            ReDim myWorkflow.Triggers(0)
                                            myWorkflow.Triggers(0).Trigger = "Hotfolder"
                                            myWorkflow.Triggers(0).Label = "Hotfolder"
                                            myWorkflow.Triggers(0).Enabled = 1
                                            myWorkflow.Triggers(0).xPos = 32
                                            myWorkflow.Triggers(0).yPos = 2
                                            myWorkflow.Triggers(0).Data = "setup"
                                        End If
                                    End If
                                    ' The workflow is added only after its blank line, keyed by
                                    ' its Index.
                                    gWorkflows.Add(myWorkflow, myWorkflow.Index)
                                    'end reading workflow
                                End If
                            End If
                            MainDoEvents()
                            If frmImport.bAbort Then
                                Exit Sub
                            End If
                        End While
                    Else
                        ' Reached when the first pass never found "[CONFIGURATION]". The reader is
                        ' still disposed by the Finally.
                        MessageBox.Show("Configuration does not appear to be valid!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Finally
                    fs.Dispose()
                End Try

            Else
                ' A missing file is reported and nothing is changed, because the globals are reset
                ' only after the file is opened.
                MessageBox.Show("Configuration [" & strInifile & "] not found!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            ' The exception text is shown, and then LogImport is called with an empty message.
            MessageBox.Show(ex.Message, "ImportShared", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogImport("")
        End Try

    End Sub


End Module
