' Expands angle-bracket tokens in a command string into values. A token can name a local or shared
' user variable, a field of the current file in the active workflow's queue, a date or time part,
' workflow or daemon state, or a string, regex, math or other function whose arguments are
' separated by "¦". First the function masks line breaks as marker text. It then replaces tokens
' pass by pass, innermost first, until a pass leaves the string unchanged. Names it cannot resolve
' are parked as numbered placeholders and put back as their original "<name>" text afterwards.
' Finally it unmasks paths and line breaks and turns "[chr(n)]" tokens into characters; apart from
' what the called helpers do, it only reads module-level state and changes nothing but strCommand
' and its own locals.
Partial Module modCommonDaemons

    ''' <summary>
    ''' Returns the template with every resolvable token replaced. If an exception is raised, it
    ''' logs the error and returns the string as converted up to that moment, so the caller always
    ''' gets a string back whether or not the call failed.
    ''' </summary>
    Friend Function CommandInterpreter(ByVal strCommand As String) As String
        ' strVarName and strVarData are declared outside the Try so that the Catch block can log
        ' the token that was being processed when the exception was raised.
        Dim strVarName As String = ""
        Dim strVarData As String = ""
        Try
            ' An empty command, or Nothing (which VB's = treats as equal to ""), returns "" at
            ' once. No masking or substitution is done in that case.
            If strCommand = "" Then Return ""
            'check for "<SUBDIR>" since we have to revert the conversion at the very end: 
            Dim blnReplaceMaskedPath As Boolean = strCommand.Contains("<SubDir>")
            ' The queue check runs once, before any substitution, so every file-field token in
            ' this call sees the same answer. When it is False, all of those tokens become ""
            ' instead of indexing into the queue.
            Dim blnFileQueueOK As Boolean = TestFileQueue()
            'ftp data can contain CRLF's, these seem to be lost somewhere between the different stages of processing...
            'to preserve it, we replace CRLF with -]VBCRLF[- up to the point when it is actually
            'assigned to a variable; only then we convert it back:
            'to make sure we talk about the same thing, CRLF=vbcrlf:chr(13)+chr(10), CR:=chr(13), LF=chr(10)
            Dim blnConvertVBCRLF As Boolean = strCommand.Contains(vbCrLf)
            ' Masking happens before any token is parsed, so line breaks inside arguments reach
            ' the functions below as marker text. For example, "a" + CRLF + "b" becomes
            ' "a-]VBCRLF[-b". The flags record which markers must be turned back at the end.
            If blnConvertVBCRLF Then strCommand = strCommand.Replace(vbCrLf, "-]VBCRLF[-")
            Dim blnConvertVBCR As Boolean = strCommand.Contains(vbCr)
            ' After the CRLF step, only stand-alone CR characters are left to mask here. Each one
            ' becomes the 8-character text "-]VBCR[-".
            If blnConvertVBCR Then strCommand = strCommand.Replace(vbCr, "-]VBCR[-")
            Dim blnConvertVBLF As Boolean = strCommand.Contains(vbLf)
            ' Only stand-alone LF characters remain at this point. Each one becomes "-]VBLF[-",
            ' which keeps it apart from the CRLF and CR markers when the markers are restored.
            If blnConvertVBLF Then strCommand = strCommand.Replace(vbLf, "-]VBLF[-")
            'if the "find-value" in a string-function starts with a single dollar sign ($), then we have a problem,
            'because it will raise an error when determining the replacesubstring given as "$$1" in the regex-replaceexpression;
            'hence, we have to replace any occurrence of "$" with "$$" before sending it back 
            Dim collSaveVars As New Collection
            ' saveTempHash holds the value computed from strCommand at the start of each pass. The
            ' loop stops after a pass that ends with the same value, which is also what ends it
            ' when only tokens that are left untouched remain.
            Dim saveTempHash As String
            Do
                saveTempHash = GenerateHashFromString(strCommand)
                ' The pattern matches only tokens with no "<" or ">" inside, so nested tokens
                ' resolve from the inside out. For "<SF_UPPERCASE¦<FILENAME>>", the first pass
                ' turns "<FILENAME>" into, say, "report". The next pass then sees
                ' "<SF_UPPERCASE¦report>" and yields "REPORT".
                If Text.RegularExpressions.Regex.Matches(strCommand, "<[^<>]+>").Count > 0 Then
                    ' The match list comes from the string as it stood when the pass began.
                    ' Replacements inside this loop change strCommand but not the tokens being
                    ' walked, so any token produced by a replacement is handled in the next pass.
                    For Each tMatch As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(strCommand, "<[^<>]+>")
                        ' Strips the enclosing brackets, so "<FILENAME>" gives the name
                        ' "FILENAME".
                        strVarName = tMatch.Value.Substring(1, tMatch.Value.Length - 2)
                        ' The token is escaped so that Regex.Replace matches it literally. For
                        ' example, the "+" in "<MF_CALCULATE¦1+2>" would otherwise be read as a
                        ' quantifier.
                        strVarData = Text.RegularExpressions.Regex.Escape(tMatch.Value)
                        ' "_NoCnv_" is the sentinel for "leave this token as written". Any branch
                        ' that never assigns varValue keeps it, and the token then stays literally
                        ' in the output.
                        Dim varValue As String = "_NoCnv_"
                        'now first check if there are variables available with the given name
                        If IsLocalUserVar(strVarName) Then
                            'ups. we have a variable with that name, so we return its value 
                            varValue = gVariables(strVarName).varValue & ""
                        ElseIf IsSharedUserVar(strVarName) Then
                            'ooh. we have a shared variable, so we return its value
                            varValue = gVariablesShared(strVarName).varValue & ""
                        Else
                            'now we use "Select Case" with a "toUpper(strVarname)"in order to explicitly check
                            'for certain commands that would otherwise - without this module - raise a SystemError
                            'because there is no reader/command with such a name registered...
                            Select Case strVarName.ToUpper
                                ' Built-in names are compared after ToUpper, so "<filename>" and
                                ' "<FileName>" both match here. This Select is reached only when
                                ' no local or shared user variable has that name, so a user
                                ' variable called FILENAME hides the built-in.
                                Case "SCANPATHFILENAME"
                                    ' Each file field is read from the row at index CurrentFile of
                                    ' the queue's DefaultView. The row order of that view, not of
                                    ' the underlying table, decides which file is meant.
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFilePathName").ToString Else varValue = ""
                                Case "FILENAME"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFileName").ToString Else varValue = ""
                                Case "FILENAMEEXT"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFileExt").ToString Else varValue = ""
                                Case "FILENAMENOEXT"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFileNameNoExt").ToString Else varValue = ""
                                Case "SCANDIR"
                                    ' SCANDIR comes from gHotFolder. WORKFLOWHOTFOLDER below reads
                                    ' gActiveWorkflow.ScanDirectory instead.
                                    varValue = gHotFolder
                                Case "SCANPATH"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFilePath").ToString Else varValue = ""
                                Case "SUBDIR"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldSubDir").ToString Else varValue = ""
                                Case "FILESIZE"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFileSize").ToString Else varValue = ""
                                Case "FILETIMESTAMP"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldTimestamp").ToString Else varValue = ""
                                Case "FILELASTACCESSED"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldLastAccessed").ToString Else varValue = ""
                                Case "FILELASTWRITTEN"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldLastWritten").ToString Else varValue = ""
                                Case "FILECREATIONDATE"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldCreationDate").ToString Else varValue = ""
                                Case "TOTALFILENUMBER"
                                    ' This is read directly from the workflow and is not guarded
                                    ' by the file-queue check.
                                    varValue = gActiveWorkflow.FileListCount.ToString
                                Case "CURRENTFILENUMBER"
                                    ' CurrentFile is used as a zero-based row index above, so the
                                    ' number shown adds one: index 0 gives "1".
                                    varValue = (gActiveWorkflow.CurrentFile + 1).ToString
                                Case "DD-MMM-YYYY"
                                    ' Date tokens format Date.Now with the current culture, so
                                    ' month abbreviations from "MMM" depend on the machine's
                                    ' regional settings. Each token reads the clock separately.
                                    varValue = Date.Now().ToString("dd-MMM-yyyy")
                                Case "DD-MM-YYYY"
                                    varValue = Date.Now().ToString("dd-MM-yyyy")
                                Case "YYYY-MM-DD"
                                    varValue = Date.Now().ToString("yyyy-MM-dd")
                                Case "YYYY-MMM-DD"
                                    varValue = Date.Now().ToString("yyyy-MMM-dd")
                                ' The ".MS" part of this token name maps to the "fff" specifier,
                                ' giving milliseconds as three digits.
                                Case "YYYY-MM-DD HH:MM:SS.MS"
                                    varValue = Date.Now().ToString("yyyy-MM-dd HH:mm:ss.fff")
                                Case "DD-MM-YYYY HH:MM:SS"
                                    varValue = Date.Now().ToString("dd-MM-yyyy HH:mm:ss")
                                Case "DDMMYYYY"
                                    varValue = Date.Now().ToString("ddMMyyyy")
                                Case "YYYYMMDD"
                                    varValue = Date.Now().ToString("yyyyMMdd")
                                Case "YYMMDD"
                                    varValue = Date.Now().ToString("yyMMdd")
                                Case "DD"
                                    varValue = Date.Now().ToString("dd")
                                Case "MMM"
                                    varValue = Date.Now().ToString("MMM")
                                ' Month numbers come only from DATE_MM (two digits, e.g. "03") and
                                ' DATE_M (no leading zero, e.g. "3"). The plain "MM" token below
                                ' gives minutes.
                                Case "DATE_MM"
                                    varValue = Date.Now().ToString("MM")
                                Case "DATE_M"
                                    varValue = Date.Now().ToString("M")
                                Case "YYYY"
                                    varValue = Date.Now().ToString("yyyy")
                                Case "YY"
                                    varValue = Date.Now().ToString("yy")
                                Case "WEEKNUM"
                                    varValue = GetIso8601WeekOfYear(Date.Now).ToString
                                Case "DAYOFWEEK"
                                    varValue = GetWeekday(Date.Now)
                                Case "DAYOFYEAR"
                                    varValue = Now.DayOfYear.ToString
                                Case "QUARTER"
                                    ' DatePart with Quarter maps months 1–3 to 1, 4–6 to 2, 7–9 to
                                    ' 3 and 10–12 to 4.
                                    varValue = DatePart(DateInterval.Quarter, Date.Now).ToString
                                Case "HH:MM:SS"
                                    varValue = Date.Now().ToString("HH:mm:ss")
                                Case "HHMMSS"
                                    varValue = Date.Now().ToString("HHmmss")
                                Case "HH:MM"
                                    varValue = Date.Now().ToString("HH:mm")
                                Case "HH"
                                    varValue = Date.Now().ToString("HH")
                                Case "MM"
                                    ' "MM" here is the minute of the hour ("mm"), not the month.
                                    varValue = Date.Now().ToString("mm")
                                Case "SS"
                                    varValue = Date.Now().ToString("ss")
                                Case "YESTERDAY"
                                    ' YESTERDAY and TOMORROW shift the current date by one day
                                    ' with DateAdd. They always use the dd-MMM-yyyy layout,
                                    ' whatever the surrounding template uses.
                                    varValue = (DateAdd(DateInterval.Day, -1, Date.Now)).ToString("dd-MMM-yyyy")
                                Case "TOMORROW"
                                    varValue = (DateAdd(DateInterval.Day, 1, Date.Now)).ToString("dd-MMM-yyyy")
                                Case "MS"
                                    ' Milliseconds are left-padded to three digits, so 7 becomes
                                    ' "007" and 45 becomes "045".
                                    varValue = Date.Now.Millisecond.ToString.PadLeft(3, "0")
                                Case "WORKFLOWNAME"
                                    varValue = gActiveWorkflow.Name
                                Case "WORKFLOWDESCRIPTION"
                                    varValue = gActiveWorkflow.Description
                                Case "WORKFLOWLOG"
                                    'the workflow-logfile is always named WF[WorkflowNumber]_[WorkflowName].log
                                    If gPool IsNot Nothing Then
                                        ' With a pool, the path is LogDirectory, then the pool's
                                        ' varName folder, then year, month and day folders for
                                        ' today, then "WF" plus the ID padded to three digits. For
                                        ' example, ID 7 and name "Import" end in
                                        ' "\WF007_Import.log".
                                        varValue = gConfiguration.LogDirectory & "\" & gPool.varName & "\" & Date.Now().ToString("yyyy") & "\" & Date.Now().ToString("MM") & "\" & Date.Now().ToString("dd") & "\WF" & gActiveWorkflow.ID.ToString.PadLeft(3, "0"c) & "_" & gActiveWorkflow.Name & ".log"
                                    Else
                                        ' Without a pool, the folder is "Daemon" plus the instance
                                        ' padded to two characters. Instance "1" with workflow 7
                                        ' "Import" gives
                                        ' LogDirectory\Daemon01\yyyy\MM\dd\WF007_Import.log.
                                        varValue = gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & Date.Now().ToString("yyyy") & "\" & Date.Now().ToString("MM") & "\" & Date.Now().ToString("dd") & "\WF" & gActiveWorkflow.ID.ToString.PadLeft(3, "0"c) & "_" & gActiveWorkflow.Name & ".log"
                                    End If
                                Case "WORKFLOWHOTFOLDER"
                                    varValue = gActiveWorkflow.ScanDirectory
                                Case "WORKFLOWERRORCOUNTER"
                                    varValue = gActiveWorkflow.ErrorCounter.ToString
                                Case "PARENTWORKFLOW"
                                    ' ParentScanner is used as a key into gWorkflows. The value
                                    ' "-2" is handled as having no parent, and the result is then
                                    ' "{none}".
                                    If gActiveWorkflow.ParentScanner <> "-2" Then varValue = gWorkflows(gActiveWorkflow.ParentScanner).Name Else varValue = "{none}"
                                Case "PARENTWORKFLOWLOG"
                                    If gActiveWorkflow.ParentScanner <> "-2" Then
                                        If gPool IsNot Nothing Then
                                            ' This uses the same layout as WORKFLOWLOG but with
                                            ' the parent's ID and name. Both values are looked up
                                            ' in gWorkflows by ParentScanner.
                                            varValue = gConfiguration.LogDirectory & "\" & gPool.varName & "\" & Date.Now().ToString("yyyy") & "\" & Date.Now().ToString("MM") & "\" & Date.Now().ToString("dd") & "\WF" & gWorkflows(gActiveWorkflow.ParentScanner).ID.ToString.PadLeft(3, "0"c) & "_" & gWorkflows(gActiveWorkflow.ParentScanner).Name & ".log"
                                        Else
                                            varValue = gConfiguration.LogDirectory & "\Daemon" & dInstance.PadLeft(2, "0"c) & "\" & Date.Now().ToString("yyyy") & "\" & Date.Now().ToString("MM") & "\" & Date.Now().ToString("dd") & "\WF" & gWorkflows(gActiveWorkflow.ParentScanner).ID.ToString.PadLeft(3, "0"c) & "_" & gWorkflows(gActiveWorkflow.ParentScanner).Name & ".log"
                                        End If
                                    Else
                                        varValue = "{none}"
                                    End If
                                Case "PARENTHOTFOLDER"
                                    ' PARENTHOTFOLDER follows the same rule: "{none}" without a
                                    ' parent, otherwise the parent's ScanDirectory.
                                    If gActiveWorkflow.ParentScanner <> "-2" Then varValue = gWorkflows(gActiveWorkflow.ParentScanner).ScanDirectory Else varValue = "{none}"
                                Case "ROOTWORKFLOW"
                                    If gActiveWorkflow.ParentScanner <> "-2" Then
                                        ' When a parent exists, the root name comes from
                                        ' GetRootWorkflow. A workflow without a parent is treated
                                        ' as its own root, so its own name is returned.
                                        varValue = GetRootWorkflow()
                                    Else
                                        varValue = gActiveWorkflow.Name
                                    End If
                                Case "ERRORCOUNTER"
                                    varValue = gErrorCounter.ToString
                                Case "FORNEXTVALUE"
                                    varValue = gForNextValue.ToString
                                Case "FOREACHVALUE"
                                    varValue = gForEachValue
                                Case "FOREACHSTEPNO"
                                    varValue = gForEachStepNo.ToString
                                Case "FOREACHMAXSTEP"
                                    varValue = gForEachMaxStep.ToString
                                Case "COMPUTERNAME"
                                    ' The computer name and daemon instance are both upper-cased,
                                    ' so templates get the same casing whatever the stored case
                                    ' is.
                                    varValue = System.Windows.Forms.SystemInformation.ComputerName.ToUpper
                                Case "DAEMONINSTANCE"
                                    varValue = dInstance.ToUpper
                                Case "DAEMONDESCRIPTION"
                                    varValue = gConfiguration.Title
                                Case "CRLF"
                                    ' This token inserts the marker rather than a real line break
                                    ' and sets the flag. The marker is therefore converted at the
                                    ' end even when the original command contained no line breaks,
                                    ' along the same path as masked ones.
                                    varValue = "-]VBCRLF[-"
                                    blnConvertVBCRLF = True
                                Case "CR"
                                    varValue = "-]VBCR[-"
                                    blnConvertVBCR = True
                                Case "LF"
                                    varValue = "-]VBLF[-"
                                    blnConvertVBLF = True
                                Case "TAB"
                                    ' TAB is inserted as a real tab character at once, unlike the
                                    ' three line-break tokens.
                                    varValue = vbTab
                                Case "LASTAFFECTEDRECORDSCOUNT"
                                    varValue = gLastAffectedRecordsCount.ToString
                                Case "ERRORMESSAGE"
                                    varValue = gErrorMessage
                                Case "ERRORCOMMANDID"
                                    varValue = gErrorID
                                Case "DATABASEERRORS"
                                    varValue = gDatabaseError
                                Case "PROCESSEDFILESCOUNTER"
                                    varValue = gProcessedFilesCounter.ToString
                                Case "PROCESSEDFILESWORKFLOW"
                                    varValue = gActiveWorkflow.Processed.ToString
                                Case "WORKFLOWVALUE"
                                    varValue = gActiveWorkflow.FunctionValue
                                    'S3 Variables
                                Case "S3KEY"
                                    ' S3, Glacier and FTP fields follow the same queue rule as the
                                    ' file fields: "" when the queue check failed, otherwise the
                                    ' column from the current row.
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldS3key").ToString & "" Else varValue = ""
                                Case "GLACIERARCHIVEID"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldGlacierArchiveID").ToString & "" Else varValue = ""
                                Case "GLACIERARCHIVENAME"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldGlacierArchiveName").ToString & "" Else varValue = ""
                                    'FTP variables
                                Case "FTPDIRECTORY"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFtpDirectory").ToString & "" Else varValue = ""
                                Case "FTPFILENAME"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFtpFilename").ToString & "" Else varValue = ""
                                Case "FTPSUBDIR"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFtpSubDir").ToString & "" Else varValue = ""
                                Case "FTPQUICKDOWNLOAD"
                                    If blnFileQueueOK Then varValue = gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFtpQuickDownload").ToString & "" Else varValue = ""
                                Case Else
                                    ' The three-character prefix is compared case-sensitively.
                                    ' Names such as "rs:x" or "re_test¦…" fall to Case Else and
                                    ' are kept as literal tokens, while sub-command names after a
                                    ' valid prefix are upper-cased.
                                    Select Case Left(strVarName, 3)
                                            '1st level functions
                                        Case "RS:"
                                            ' The whole name, including "RS" at index 0, is passed
                                            ' on. For example, "RS:a:b" gives {"RS","a","b"}. The
                                            ' "RS¦" form below allows colons inside arguments.
                                            Dim tmpRsCommand As String() = strVarName.Split(":")
                                            varValue = rsCommandInterpreter(tmpRsCommand)
                                        Case "RS¦"
                                            Dim tmpRsCommand As String() = strVarName.Split("¦")
                                            varValue = rsCommandInterpreter(tmpRsCommand)
                                        Case "RE_"
                                            Dim oRegExOptions As Text.RegularExpressions.RegexOptions = Text.RegularExpressions.RegexOptions.None
                                            ' Arguments are split on "¦", so no argument may
                                            ' contain "¦". None may contain "<" or ">" either,
                                            ' because the token pattern would not match. Every
                                            ' sub-command needs an exact part count; otherwise the
                                            ' result is "??name??".
                                            Dim tmpRegExCommand As String() = strVarName.Split("¦")
                                            ' An RE_ name that matches no case below leaves the
                                            ' sentinel, so the token stays in the output as
                                            ' written.
                                            Select Case tmpRegExCommand(0).ToUpper
                                                Case "RE_TEST"
                                                    If tmpRegExCommand.Length = 4 Then
                                                        ' The options argument may be I, M, IM or MI.
                                                        ' Anything else, including an empty argument, keeps
                                                        ' RegexOptions.None. For example, "<RE_TEST¦Invoice
                                                        ' 42¦^invoice¦I>" yields "True".
                                                        Select Case tmpRegExCommand(3).ToUpper
                                                            Case "I"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.IgnoreCase
                                                            Case "M"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.Multiline
                                                            Case "IM", "MI"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Multiline
                                                        End Select
                                                        Dim blnMatch As Boolean = Text.RegularExpressions.Regex.IsMatch(tmpRegExCommand(1), tmpRegExCommand(2), oRegExOptions)
                                                        ' Boolean.ToString yields "True" or "False", which
                                                        ' is the text later steps of a workflow receive.
                                                        varValue = blnMatch.ToString
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "RE_TEST_FILE"
                                                    If tmpRegExCommand.Length = 4 Then
                                                        Select Case tmpRegExCommand(3).ToUpper
                                                            Case "I"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.IgnoreCase
                                                            Case "M"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.Multiline
                                                            Case "IM", "MI"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Multiline
                                                        End Select
                                                        ' The argument at index 1 is a file path. The whole
                                                        ' file is read with Encoding.Default, the system's
                                                        ' ANSI code page, and tested against the pattern. A
                                                        ' missing file gives "??FileNotFound??".
                                                        If FileExists(tmpRegExCommand(1)) Then
                                                            Dim strInput As String = IO.File.ReadAllText(tmpRegExCommand(1), System.Text.Encoding.Default)
                                                            Dim blnMatch As Boolean = Text.RegularExpressions.Regex.IsMatch(strInput, tmpRegExCommand(2), oRegExOptions)
                                                            varValue = blnMatch.ToString
                                                        Else
                                                            varValue = "??FileNotFound??"
                                                        End If
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "RE_REPLACE"
                                                    If tmpRegExCommand.Length = 5 Then
                                                        Select Case tmpRegExCommand(4).ToUpper
                                                            Case "I"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.IgnoreCase
                                                            Case "M"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.Multiline
                                                            Case "IM", "MI"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Multiline
                                                        End Select
                                                        ' The replacement argument is a .NET replacement
                                                        ' pattern, so "$1" inside it refers to group 1. For
                                                        ' example, "<RE_REPLACE¦abc123¦[0-9]¦#¦>" gives
                                                        ' "abc###".
                                                        varValue = Text.RegularExpressions.Regex.Replace(tmpRegExCommand(1), tmpRegExCommand(2), tmpRegExCommand(3), oRegExOptions).ToString
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "RE_REPLACE_FILE"
                                                    If tmpRegExCommand.Length = 5 Then
                                                        Select Case tmpRegExCommand(4).ToUpper
                                                            Case "I"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.IgnoreCase
                                                            Case "M"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.Multiline
                                                            Case "IM", "MI"
                                                                oRegExOptions = Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Multiline
                                                        End Select
                                                        If FileExists(tmpRegExCommand(1)) Then
                                                            ' The file is only read, never written. The whole
                                                            ' file content, after replacement, becomes the
                                                            ' token's value.
                                                            Dim strResult As String = Text.RegularExpressions.Regex.Replace(IO.File.ReadAllText(tmpRegExCommand(1), System.Text.Encoding.Default), tmpRegExCommand(2), tmpRegExCommand(3), oRegExOptions).ToString
                                                            varValue = strResult
                                                        Else
                                                            varValue = "??FileNotFound??"
                                                        End If
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                            End Select
                                        Case "SF_"
                                            Dim tmpSfCommand As String() = strVarName.Split("¦")
                                            Select Case tmpSfCommand(0).ToUpper
                                                Case "SF_HTMLENCODE"
                                                    If tmpSfCommand.Length = 2 Then
                                                        ' HtmlEncode turns "Tom & Jerry" into "Tom &amp;
                                                        ' Jerry". The input itself cannot hold "<" or ">"
                                                        ' because of the token pattern.
                                                        varValue = System.Web.HttpUtility.HtmlEncode(tmpSfCommand(1))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_HTMLDECODE"
                                                    If tmpSfCommand.Length = 2 Then
                                                        varValue = System.Web.HttpUtility.HtmlDecode(tmpSfCommand(1))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_SUBSTRING"
                                                    If tmpSfCommand.Length = 4 Then
                                                        ' Mid counts from 1, so "<SF_SUBSTRING¦abcdef¦2¦3>"
                                                        ' gives "bcd". A non-numeric start or length makes
                                                        ' Integer.Parse throw, which ends the whole call in
                                                        ' the Catch block.
                                                        varValue = Mid(tmpSfCommand(1), Integer.Parse(tmpSfCommand(2)), Integer.Parse(tmpSfCommand(3)))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_LENGTH"
                                                    If tmpSfCommand.Length = 2 Then
                                                        ' Masked line breaks count as their marker text. "a"
                                                        ' + CRLF + "b" reports 12 (1 + 10 + 1), not 4.
                                                        varValue = tmpSfCommand(1).Length.ToString
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_LEFT"
                                                    If tmpSfCommand.Length = 3 Then
                                                        ' VB's Left and Right return the whole string when
                                                        ' the count exceeds its length. For example,
                                                        ' "<SF_LEFT¦abc¦5>" gives "abc".
                                                        varValue = Left(tmpSfCommand(1), Integer.Parse(tmpSfCommand(2)))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_RIGHT"
                                                    If tmpSfCommand.Length = 3 Then
                                                        varValue = Right(tmpSfCommand(1), Integer.Parse(tmpSfCommand(2)))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_TRIM"
                                                    If tmpSfCommand.Length = 2 Then
                                                        ' Trim removes real whitespace only. A masked line
                                                        ' break at either end is ordinary text at this point
                                                        ' and stays.
                                                        varValue = tmpSfCommand(1).Trim
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_UPPERCASE"
                                                    If tmpSfCommand.Length = 2 Then
                                                        varValue = tmpSfCommand(1).ToUpper
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_LOWERCASE"
                                                    If tmpSfCommand.Length = 2 Then
                                                        varValue = tmpSfCommand(1).ToLower
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_FORMAT"
                                                    If tmpSfCommand.Length = 3 Then
                                                        Try
                                                            ' Text that Date.Parse accepts is formatted as a
                                                            ' date with the .NET format string given. Any other
                                                            ' text falls through to VB's Format$ applied to the
                                                            ' raw argument.
                                                            Dim strDate As Date = Date.Parse(tmpSfCommand(1))
                                                            varValue = strDate.ToString(tmpSfCommand(2))
                                                        Catch ex As Exception
                                                            varValue = Format$(tmpSfCommand(1), tmpSfCommand(2))
                                                        End Try
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_SPLIT"
                                                    If tmpSfCommand.Length = 4 Then
                                                        ' CompareMethod.Text makes the delimiter match
                                                        ' without regard to case. The index is 1-based:
                                                        ' "<SF_SPLIT¦a;b;c¦;¦2>" gives "b", and index 4
                                                        ' gives a single space rather than an empty string.
                                                        Dim mySplit() As String = Split(tmpSfCommand(1), (tmpSfCommand(2)), -1, CompareMethod.Text)
                                                        If mySplit.Length >= Integer.Parse(tmpSfCommand(3)) Then
                                                            varValue = mySplit(Integer.Parse(tmpSfCommand(3)) - 1)
                                                        Else
                                                            varValue = " "
                                                        End If
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_RANDOMSTRING"
                                                    If tmpSfCommand.Length = 3 Then
                                                        ' Both arguments are passed to CreateRandomKey as
                                                        ' the strings found in the token, without any
                                                        ' parsing here.
                                                        varValue = CreateRandomKey(tmpSfCommand(1), tmpSfCommand(2))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_PADLEFT"
                                                    If tmpSfCommand.Length = 4 Then
                                                        ' The third argument is converted to a Char, which
                                                        ' takes its first character, so "<SF_PADLEFT¦7¦3¦0>"
                                                        ' gives "007". A string already at or beyond the
                                                        ' width comes back unchanged.
                                                        varValue = tmpSfCommand(1).PadLeft(Integer.Parse(tmpSfCommand(2)), tmpSfCommand(3))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "SF_PADRIGHT"
                                                    If tmpSfCommand.Length = 4 Then
                                                        varValue = tmpSfCommand(1).PadRight(Integer.Parse(tmpSfCommand(2)), tmpSfCommand(3))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                            End Select
                                        Case "MF_"
                                            Dim tmpMfCommand As String() = strVarName.Split("¦")
                                            Select Case tmpMfCommand(0).ToUpper
                                                Case "MF_CALCULATE"
                                                    If tmpMfCommand.Length = 2 Then
                                                        ' MF_CALCULATE takes one argument and MF_CHECKDIGIT
                                                        ' takes two. Both return whatever their helper
                                                        ' produces for the raw argument text.
                                                        varValue = MF_Calculate(tmpMfCommand(1))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "MF_CHECKDIGIT"
                                                    If tmpMfCommand.Length = 3 Then
                                                        varValue = MF_CheckDigit(tmpMfCommand(1), tmpMfCommand(2))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                            End Select
                                        Case "OF_"
                                            Dim tmpMfCommand As String() = strVarName.Split("¦")
                                            Select Case tmpMfCommand(0).ToUpper
                                                Case "OF_PID"
                                                    If tmpMfCommand.Length = 2 Then
                                                        ' OF_PID passes its single argument to getPID and
                                                        ' uses the returned text as the value.
                                                        varValue = getPID(tmpMfCommand(1))
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                                Case "OF_WFVALUE"
                                                    If tmpMfCommand.Length = 3 Then
                                                        ' DoForkWorkflow runs first. The loop then takes
                                                        ' FunctionValue from the first workflow whose Name
                                                        ' equals the argument exactly, compared
                                                        ' case-sensitively. If none matches, the sentinel
                                                        ' remains and the token is left as written.
                                                        DoForkWorkflow(tmpMfCommand(1), tmpMfCommand(2))
                                                        For Each tmpWf As clsWorkflow In gWorkflows
                                                            If tmpWf.Name = tmpMfCommand(1) Then
                                                                varValue = tmpWf.FunctionValue
                                                                Exit For
                                                            End If
                                                        Next
                                                    Else
                                                        varValue = "??" & strVarName & "??"
                                                    End If
                                            End Select
                                        Case Else
                                            ' An unknown name becomes "[SaveVar:n]", where n is
                                            ' Count + 1 to line up with the Collection's 1-based
                                            ' Item. The placeholder has no angle brackets, so
                                            ' later passes do not match it again and the pass loop
                                            ' can end.
                                            Dim strTmp As String = "[SaveVar:" & (collSaveVars.Count + 1).ToString & "]"
                                            varValue = strTmp
                                            collSaveVars.Add("<" & strVarName & ">")
                                    End Select
                            End Select
                        End If
                        ' Only resolved tokens are substituted. A value whose text is exactly
                        ' "_NoCnv_" would be treated the same as an unresolved token.
                        If varValue <> "_NoCnv_" Then
                            'if varValue contains a dollar sign ($), then that will raise an error when determining the replacesubstring given as "$$1" in the regex-replaceexpression.
                            'So we'll replace any dollar sign in the replacevalue with 2 dollar signs to prevent the error...
                            If varValue.Contains("$") Then
                                ' A value of "$5" becomes "$$5", and Regex.Replace writes it out
                                ' as "$5". Without this doubling, a "$1" inside a value would be
                                ' read as a group reference.
                                varValue = varValue.Replace("$", "$$")
                            End If
                            ' Every occurrence of this token in the whole string is replaced at
                            ' once. A later match in the same pass with identical text therefore
                            ' finds nothing left to replace.
                            strCommand = Text.RegularExpressions.Regex.Replace(strCommand, strVarData, varValue)
                        End If
                    Next
                End If
            Loop Until GenerateHashFromString(strCommand) = saveTempHash
            ' Placeholders are turned back into their "<name>" text only after all passes are
            ' done. This way an unknown token reaches the caller unchanged rather than as a
            ' placeholder.
            If collSaveVars.Count > 0 Then
SaveVarRestart:
                Dim blnRestart As Boolean = False
                For i As Integer = 1 To collSaveVars.Count
                    Do While strCommand.Contains("[SaveVar:" & i.ToString & "]")
                        strCommand = strCommand.Replace("[SaveVar:" & i.ToString & "]", collSaveVars.Item(i).ToString)
                        blnRestart = True
                    Loop
                    ' The scan restarts from 1 after any restore, because restored text can
                    ' contain a lower-numbered placeholder. "<FOO¦<BAR>>" first parks "<BAR>" as
                    ' [SaveVar:1], then "<FOO¦[SaveVar:1]>" as [SaveVar:2]. Restoring 2 brings
                    ' [SaveVar:1] back, and the restart turns it into "<BAR>".
                    If blnRestart Then GoTo SaveVarRestart
                Next
            End If
            ' This step applies only when the original command contained "<SubDir>" in exactly
            ' that casing. It then collapses every "\.\" in the result, so "D:\out\.\a.txt"
            ' becomes "D:\out\a.txt".
            If blnReplaceMaskedPath Then strCommand = strCommand.Replace("\.\", "\")
            ' Markers become real characters only here, after all substitutions. A command that
            ' used <CRLF> or contained line breaks therefore ends with real CR LF pairs.
            If blnConvertVBCRLF Then strCommand = strCommand.Replace("-]VBCRLF[-", vbCrLf)
            If blnConvertVBCR Then strCommand = strCommand.Replace("-]VBCR[-", vbCr)
            If blnConvertVBLF Then strCommand = strCommand.Replace("-]VBLF[-", vbLf)
            'we still want a few other special characters as well
            'Lets see if we can get the [Chr(x)] tokens converted into Chr-codes:
            If strCommand.ToLower.Contains("[chr(") Then
                ' jobDoneCheck is taken once, before the loop. The loop leaves when the string's
                ' hash code equals that starting value again.
                Dim jobDoneCheck As Integer = strCommand.GetHashCode
                Do While Text.RegularExpressions.Regex.Matches(strCommand, ".*(?i:\[chr\(([0-9]{1,3})\))\].*").Count > 0
                    Dim tmpChrToken As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Matches(strCommand, ".*(?i:\[chr\(([0-9]{1,3})\))\].*")(0)
                    ' The greedy "(.*)" and a count of 1 replace one token per iteration: the last
                    ' one on the first line that holds any. For example, "[chr(65)][chr(66)]"
                    ' becomes "[chr(65)]B" and then "AB".
                    strCommand = New Text.RegularExpressions.Regex("(.*)(?i:\[chr\(([0-9]{1,3})\))\](.*)").Replace(strCommand, Function(m As Text.RegularExpressions.Match) m.Groups(1).Value & Chr(Integer.Parse(m.Groups(2).Value)) & m.Groups(3).Value, 1)
                    If strCommand.GetHashCode = jobDoneCheck Then Exit Do
                Loop
            End If
            ' The result has all resolvable tokens replaced, unknown tokens restored as written,
            ' and line breaks and [chr(n)] codes turned into real characters.
            Return strCommand
        Catch ex As Exception
            ' The log records the message, the command as converted so far, the token name and its
            ' escaped pattern. Because the restore steps above are skipped, the returned string
            ' may still contain markers such as "-]VBCRLF[-" or "[SaveVar:n]".
            LogMessage(">>> ERROR in CommandInterpreter: " & ex.Message, LogMessageEnum.eSystemError, True)
            LogMessage(">>> ERROR-data: " & strCommand, LogMessageEnum.eSystemError, True)
            LogMessage(">>> ERROR-varname: " & strVarName, LogMessageEnum.eSystemError, True)
            LogMessage(">>> ERROR-vardata: " & strVarData, LogMessageEnum.eSystemError, True)
            Return strCommand
        End Try
    End Function

End Module
