Imports quavinor.modCommonAll
Imports quavinor.modCommonProcedures
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports Dart.Net.Ftp
Imports System.Net.Mail
Imports System.DirectoryServices
Imports quavinor.modEnums
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.IO
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.ServiceProcess
Imports System.Web.HttpUtility
Imports System.Diagnostics
Imports System.Reflection
Imports System.Xml.XPath
Imports System.ComponentModel
Imports System.Messaging
Imports GdPicture14

Partial Module modCommonDaemons

' Amazon Web Services


    ''' <summary>
    ''' Lists the objects under a bucket prefix into FileQueue. sData holds: 0 endpoint (service URL
    ''' or region name), 1 and 2 credentials, 3 bucket, 4 prefix, 5 recursive flag "1"/"0", 6 key
    ''' regex, 7 sort order.
    ''' </summary>
    Private Sub GetS3List(ByVal sData() As String)

        ' Collect the meta data from S3 for a given folder and keys
        ' return the list to FileQueue

        Try

            ' The prefix must end in "/" because the parent path computed per key always does. For
            ' example, "in" becomes "in/", so a key "in/a.pdf" has parent "in/" and matches it. An
            ' empty prefix stays empty.
            If sData(4) <> "" Then
                If sData(4).Substring(sData(4).Length - 1, 1) <> "/" Then
                    sData(4) += "/"
                End If
            End If

            ' Counters are reset before listing so an early exception leaves both at zero.
            gActiveWorkflow.FileListCount = 0
            gActiveWorkflow.RealFileListCount = 0

            ' init file list table
            Call InitGetFileListRecordSet()


            Dim s3Config As New Amazon.S3.AmazonS3Config

            Dim ep As Amazon.RegionEndpoint = Nothing

            ' Anything starting with "http" is used as a service URL for S3-compatible stores.
            ' Otherwise sData(0) must exactly equal a region's ToString text or system name, and the comparison
            ' is case-sensitive.
            If sData(0).StartsWith("http") Then
                ' own URL for custom S3 implementations
                s3Config.ServiceURL = sData(0)

                Using client = New Amazon.S3.AmazonS3Client(sData(1), sData(2), s3Config)

                    Dim request = New Amazon.S3.Model.ListObjectsRequest()
                    request.BucketName = sData(3)
                    request.Prefix = sData(4)

                    Do
                        Dim response = client.ListObjects(request)

                        For Each entry In response.S3Objects
                            ' Strips the last key segment. For example, "in/2024/a.pdf" gives
                            ' "in/2024", and the next step makes it "in/2024/". A folder marker
                            ' such as "in/2024/" does not match the pattern, so its parent equals
                            ' the key itself and it is skipped below.
                            Dim sFFP As String = Regex.Replace(entry.Key, "(.*)/([^/]+)$", "$1")
                            If Regex.IsMatch(sFFP, ".*/$") = False Then
                                sFFP += "/"
                            End If
                            ' With "1", every key under the prefix qualifies. With "0", only keys
                            ' whose parent is exactly the prefix qualify, so subfolders are
                            ' excluded. Any other flag value lists nothing. With an empty prefix
                            ' and "0", no key qualifies, because a parent path is never empty.
                            If sData(5) = "1" Or (sData(5) = "0" And sFFP <> entry.Key And sFFP = sData(4)) Then
                                ' check for files
                                If Regex.IsMatch(entry.Key, sData(6)) Then
                                    ' check for file or folders
                                    If sFFP <> entry.Key Then
                                        ' regex matches filename
                                        ' meta data: sFilePath (no s3:// and without filename)
                                        ' meta data: sFilePathName (with s3:// and with filename)
                                        ' meta data: sFileSize, sTimestamp, sFileName, sFileNameNoExt, sFileExt, sSortname
                                        Dim row1 As DataRow = gActiveWorkflow.FileQueue.NewRow()

                                        ' bucket name as root directory
                                        row1("fldFilePathName") = sData(0) & "/" & sData(3) & "/" & entry.Key

                                        ' set path
                                        row1("fldFilePath") = sFFP
                                        ' set Subdir
                                        If sFFP.Length > sData(4).Length Then
                                            ' Subdirectory relative to the prefix, without the
                                            ' trailing slash. For example, prefix "in/" and parent
                                            ' "in/2024/x/" give "2024/x". Files directly under the
                                            ' prefix leave the field unset.
                                            row1("fldSubdir") = sFFP.Substring(sData(4).Length, sFFP.Length - sData(4).Length - 1)
                                        End If

                                        ' set filename
                                        row1("fldFileName") = System.Text.RegularExpressions.Regex.Replace(entry.Key, ".*/([^/]+)$", "$1")

                                        ' set filesize
                                        row1("fldFileSize") = entry.Size

                                        ' set time stamp
                                        row1("fldTimestamp") = entry.LastModified

                                        ' Only LastModified is available from the listing, so all
                                        ' date fields get the same value.
                                        row1("fldLastAccessed") = entry.LastModified
                                        row1("fldLastWritten") = entry.LastModified
                                        row1("fldCreationDate") = entry.LastModified

                                        ' set extension
                                        row1("fldFileExt") = Regex.Replace(Path.GetExtension(System.Text.RegularExpressions.Regex.Replace(entry.Key, ".*/([^/]+)$", "$1")), "\.(.*)", "$1")

                                        ' set filename no ext
                                        row1("fldFileNameNoExt") = Path.GetFileNameWithoutExtension(System.Text.RegularExpressions.Regex.Replace(entry.Key, ".*/([^/]+)$", "$1"))

                                        ' set sort name
                                        row1("fldSortName") = System.Text.RegularExpressions.Regex.Replace(entry.Key, ".*/([^/]+)$", "$1")

                                        ' Activity 812: storing s3key
                                        row1("fldS3key") = entry.Key

                                        ' add empty filename for Glacier archive case
                                        row1("fldGlacierArchiveID") = ""
                                        ' S3 rows carry empty Glacier and FTP fields so every
                                        ' source fills the same columns.
                                        row1("fldGlacierArchiveName") = ""

                                        ' add new fields to DataTable
                                        ' Activity 1861: ftpfolder in case of FTP source
                                        row1("fldFtpDirectory") = ""
                                        ' Activity 1883: add relative ftp subdir as meta tag
                                        row1("fldFtpSubdir") = ""
                                        ' Activity 1847: add ftp filename as meta tag
                                        row1("fldFtpFilename") = ""
                                        ' Activity 2225: add ftp quick download
                                        row1("fldFtpQuickDownload") = ""

                                        gActiveWorkflow.FileQueue.Rows.Add(row1)

                                        gActiveWorkflow.FileListCount += 1
                                    End If
                                End If
                            End If
                        Next

                        ' Each response is one page. The marker from this page resumes the
                        ' listing, and setting request to Nothing ends the loop.
                        If response.IsTruncated Then
                            request.Marker = response.NextMarker
                        Else
                            request = Nothing
                        End If


                    Loop While Not request Is Nothing

                End Using

            Else
                ' Region name - find endpoint
                For Each region As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
                    If region.ToString = sData(0) OrElse region.SystemName = sData(0) Then
                        ep = region
                        Exit For
                    End If
                Next

                ' Same listing, filtering and row rules as the service-URL branch, but the client
                ' is built from the matched region. If no region matched, ep is still Nothing
                ' here.
                Using client = New Amazon.S3.AmazonS3Client(sData(1), sData(2), ep)

                    Dim request = New Amazon.S3.Model.ListObjectsRequest()
                    request.BucketName = sData(3)
                    request.Prefix = sData(4)

                    Do
                        Dim response = client.ListObjects(request)

                        For Each entry In response.S3Objects
                            Dim sFFP As String = Regex.Replace(entry.Key, "(.*)/([^/]+)$", "$1")
                            If Regex.IsMatch(sFFP, ".*/$") = False Then
                                sFFP += "/"
                            End If
                            If sData(5) = "1" Or (sData(5) = "0" And sFFP <> entry.Key And sFFP = sData(4)) Then
                                ' check for files
                                If Regex.IsMatch(entry.Key, sData(6)) Then
                                    ' check for file or folders
                                    If sFFP <> entry.Key Then
                                        ' regex matches filename
                                        Dim row1 As DataRow = gActiveWorkflow.FileQueue.NewRow()

                                        ' bucket name as root directory
                                        row1("fldFilePathName") = sData(0) & "/" & sData(3) & "/" & entry.Key

                                        ' set path
                                        row1("fldFilePath") = sFFP
                                        ' set Subdir
                                        If sFFP.Length > sData(4).Length Then
                                            row1("fldSubdir") = sFFP.Substring(sData(4).Length, sFFP.Length - sData(4).Length - 1)
                                        End If

                                        ' set filename
                                        row1("fldFileName") = System.Text.RegularExpressions.Regex.Replace(entry.Key, ".*/([^/]+)$", "$1")

                                        ' set filesize
                                        row1("fldFileSize") = entry.Size

                                        ' set time stamp
                                        row1("fldTimestamp") = entry.LastModified

                                        row1("fldLastAccessed") = entry.LastModified
                                        row1("fldLastWritten") = entry.LastModified
                                        row1("fldCreationDate") = entry.LastModified

                                        ' set extension
                                        row1("fldFileExt") = Regex.Replace(Path.GetExtension(System.Text.RegularExpressions.Regex.Replace(entry.Key, ".*/([^/]+)$", "$1")), "\.(.*)", "$1")

                                        ' set filename no ext
                                        row1("fldFileNameNoExt") = Path.GetFileNameWithoutExtension(System.Text.RegularExpressions.Regex.Replace(entry.Key, ".*/([^/]+)$", "$1"))

                                        ' set sort name
                                        row1("fldSortName") = System.Text.RegularExpressions.Regex.Replace(entry.Key, ".*/([^/]+)$", "$1")

                                        ' Activity 812: storing s3key
                                        row1("fldS3key") = entry.Key

                                        ' add empty filename for Glacier archive case
                                        row1("fldGlacierArchiveID") = ""
                                        row1("fldGlacierArchiveName") = ""

                                        ' add new fields to DataTable
                                        ' Activity 1861: ftpfolder in case of FTP source
                                        row1("fldFtpDirectory") = ""
                                        ' Activity 1883: add relative ftp subdir as meta tag
                                        row1("fldFtpSubdir") = ""
                                        ' Activity 1847: add ftp filename as meta tag
                                        row1("fldFtpFilename") = ""
                                        ' Activity 2225: add ftp quick download
                                        row1("fldFtpQuickDownload") = ""

                                        gActiveWorkflow.FileQueue.Rows.Add(row1)

                                        gActiveWorkflow.FileListCount += 1
                                    End If
                                End If
                            End If
                        Next

                        If response.IsTruncated Then
                            request.Marker = response.NextMarker
                        Else
                            request = Nothing
                        End If


                    Loop While Not request Is Nothing

                End Using

            End If

            ' RealFileListCount keeps the full count before single-file handling cuts
            ' FileListCount to 1.
            gActiveWorkflow.RealFileListCount = gActiveWorkflow.FileListCount

            If gActiveWorkflow.FileListCount > 0 Then
                ' Only the DefaultView is sorted; rows keep listing order in the table itself. An
                ' unrecognised sort value leaves the view unsorted.
                Select Case sData(7)
                    Case "OLDEST"
                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldTimestamp ASC"
                    Case "NEWEST"
                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldTimestamp DESC"
                    Case "SMALLEST"
                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldFileSize ASC"
                    Case "BIGGEST"
                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldFileSize DESC"
                    Case "AZ"
                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldSortName ASC"
                    Case "ZA"
                        gActiveWorkflow.FileQueue.DefaultView.Sort = "fldSortName DESC"
                End Select
            End If

            If gActiveWorkflow.SingleFileHandling = True Then
                If gActiveWorkflow.FileListCount > 0 Then
                    gActiveWorkflow.FileListCount = 1
                End If
            End If

            ' Pairing: can workflow run ?
            Dim bStartWorkflow As Boolean = True

            ' Paired workflows may be blocked from running. In that case the listing is discarded
            ' and the pairing state is reset.
            If (gConfiguration.Pairing = True AndAlso gActiveWorkflow.isPaired = True) Then

                bStartWorkflow = P_CanWorkflowRun(3)
            End If

            If bStartWorkflow = False Then
                gActiveWorkflow.FileListCount = 0
                gActiveWorkflow.RealFileListCount = 0
                gActiveWorkflow.FileQueue = New DataTable

                If (gConfiguration.Pairing = True AndAlso gActiveWorkflow.isPaired = True) Then
                    P_ResetWorkflow("")
                End If

                Exit Sub
            End If

            Exit Sub

        Catch ex As Exception
            ' Any failure, including one midway through paging, discards all rows collected so
            ' far. FileQueue is replaced by a new DataTable with no columns.
            LogMessage(">>> ERROR in GetS3List : " & ex.Message, LogMessageEnum.eSystemError, True)
            gActiveWorkflow.FileListCount = 0
            gActiveWorkflow.RealFileListCount = 0
            gActiveWorkflow.FileQueue = New DataTable
            Exit Sub
        End Try

    End Sub


    ' AMAZON GLACIER

    Private Sub Trigger_AMAZON_GLACIER_START()

        Try
            ' go through all workflows...
            For Each workflow As clsWorkflow In gWorkflows
                ' Assigning Trigger overwrites any trigger set earlier by another START routine.
                ' Workflows without an enabled "AwsGlacier" trigger are left unchanged.
                If workflow.Enabled = enumEnabled.eEnabled Then
                    If workflow.Triggers Is Nothing = False Then
                        ' go through all triggers
                        For Each tTrig As TriggerType In workflow.Triggers
                            If tTrig.Trigger = "AwsGlacier" And tTrig.Enabled = 1 Then
                                ' activate trigger for this workflow in daemons.dll!
                                workflow.Trigger = enumTrigger.eAmazonGlacierInventory
                            End If
                        Next tTrig
                    End If
                End If
            Next workflow


        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_AMAZON_GLACIER_START: " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Turns the rows of the "_AWS_GLACIER_" inventory handle into FileQueue rows. Returns True
    ''' whenever no exception occurs, including when the handle is unused or the pairing check
    ''' blocks the run.
    ''' </summary>
    Private Function Trigger_AMAZON_GLACIER(Optional ByVal bSilent As Boolean = False) As Boolean

        Try
            gActiveWorkflow.FileListCount = 0
            gActiveWorkflow.RealFileListCount = 0

            ' get a list of files or database records
            ' any results ?
            If HandleUsed("_AWS_GLACIER_") Then

                ' glacier vault handle used...

                ' init file list table
                Call InitGetFileListRecordSet()

                Dim gDR As System.Data.DataRow

                ' Each inventory row must supply ArchiveDescription, ArchiveId and Size. A missing
                ' column, or a Size that is not a whole number, throws and discards the whole
                ' list.
                For Each gDR In gDatabase("_AWS_GLACIER_").rsTable1.Rows
                    Dim row1 As DataRow = gActiveWorkflow.FileQueue.NewRow()

                    ' set path

                    row1("fldFilePathName") = ""
                    row1("fldFilePath") = ""

                    ' Activity 2487: fix bug
                    row1("fldSubdir") = ""

                    ' set filename

                    ' Activity 1921: add archive description
                    row1("fldFileName") = gDR("ArchiveDescription").ToString

                    ' set filesize
                    row1("fldFileSize") = Long.Parse(gDR("Size").ToString)

                    ' set time stamp

                    row1("fldTimestamp") = Date.Now

                    ' Asana 477619

                    row1("fldLastAccessed") = Date.Now
                    ' The inventory gives no per-archive dates, so all dates are set to the time
                    ' of listing.
                    row1("fldLastWritten") = Date.Now
                    row1("fldCreationDate") = Date.Now

                    ' set extension

                    ' Activity 2488: empty field
                    row1("fldFileExt") = ""

                    ' set filename no ext

                    ' Activity 2488: empty field
                    row1("fldFileNameNoExt") = ""

                    ' set sort name

                    ' Activity 1923: Overwrite fldSortname, fldResourceName and fldCommand with Archive Name
                    row1("fldSortName") = gDR("ArchiveDescription").ToString

                    ' Activity 2488: empty field
                    row1("fldS3key") = ""

                    ' Add Archive ID and Archive description

                    row1("fldGlacierArchiveID") = gDR("ArchiveId").ToString
                    ' The archive ID is the only field that identifies the archive; path and S3
                    ' key stay empty.
                    row1("fldGlacierArchiveName") = gDR("ArchiveDescription").ToString

                    ' add new fields to DataTable
                    ' Activity 1861: ftpfolder in case of FTP source
                    row1("fldFtpDirectory") = ""
                    ' Activity 1883: add relative ftp subdir as meta tag
                    row1("fldFtpSubdir") = ""
                    ' Activity 1847: add ftp filename as meta tag
                    row1("fldFtpFilename") = ""
                    ' Activity 2225: add ftp quick download
                    row1("fldFtpQuickDownload") = ""

                    gActiveWorkflow.FileQueue.Rows.Add(row1)

                    gActiveWorkflow.FileListCount += 1

                Next

                ' No single-file handling applies here, so both counts stay equal.
                gActiveWorkflow.RealFileListCount = gActiveWorkflow.FileListCount

            End If


            ' Pairing: can workflow run ?
            Dim bStartWorkflow As Boolean = True

            If (gConfiguration.Pairing = True AndAlso gActiveWorkflow.isPaired = True) Then

                bStartWorkflow = P_CanWorkflowRun(4)
            End If

            If bStartWorkflow = False Then
                gActiveWorkflow.FileListCount = 0
                gActiveWorkflow.RealFileListCount = 0
                gActiveWorkflow.FileQueue = New DataTable
                Try
                    ' The inventory is cleared as well so the same archives are not queued on the
                    ' next run. The Try covers the case where the handle does not exist.
                    gDatabase("_AWS_GLACIER_").rsTable1 = New DataTable
                Catch ex As Exception
                End Try

                If (gConfiguration.Pairing = True AndAlso gActiveWorkflow.isPaired = True) Then
                    P_ResetWorkflow("")
                End If
            End If

            Trigger_AMAZON_GLACIER = True
            Exit Function

        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_AMAZON_GLACIER: " & ex.Message, LogMessageEnum.eSystemError, True)
            gActiveWorkflow.FileListCount = 0
            gActiveWorkflow.RealFileListCount = 0
            gActiveWorkflow.FileQueue = New DataTable
            Try
                gDatabase("_AWS_GLACIER_").rsTable1 = New DataTable
            Catch ex2 As Exception
            End Try
            Trigger_AMAZON_GLACIER = False
            Exit Function
        End Try

    End Function


    ' CHANGE DATABASE

    Private Sub Trigger_ONCONDITION_START()

        Try
            ' go through all workflows...
            For Each workflow As clsWorkflow In gWorkflows
                If workflow.Enabled = enumEnabled.eEnabled Then
                    If workflow.Triggers Is Nothing = False Then
                        ' go through all triggers
                        For Each tTrig As TriggerType In workflow.Triggers
                            ' Same rule as for Glacier: assignment overwrites any earlier trigger
                            ' on the workflow.
                            If tTrig.Trigger = "OnCondition" And tTrig.Enabled = 1 Then
                                ' activate trigger for this workflow in daemons.dll!
                                workflow.Trigger = enumTrigger.eOnCondition
                            End If
                        Next tTrig
                    End If
                End If
            Next workflow


        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_ONCONDITION_START: " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Evaluates a database condition. An empty workflow name returns False without running the
    ''' query. sData(5), the enabled flag, is not checked here.
    ''' </summary>
    Private Function Trigger_ONCONDITION_trigger(ByVal sData() As String) As Boolean

        Try

            If sData(0) <> "" Then
                ' sData(0) : workflow name
                ' sData(1) : db handle
                ' sData(2) : sql statement
                ' sData(3) : negate result [1|0]
                ' sData(4) : InstantStart [1|0]
                ' sData(5) : trigger enabled [1|0]

                Dim bRV As Boolean

                ' DoOnCondition expects a different layout. Index 0 stays unused, 1 holds the
                ' workflow name, 2 the SQL, 3 the handle and 4 InstantStart.
                Dim sBuffer(4) As String
                sBuffer(1) = sData(0)
                sBuffer(2) = sData(2)
                sBuffer(3) = sData(1)
                sBuffer(4) = sData(4)
                UpdateStatistics(True, "OnCondition: " & sData(2), False)
                bRV = DoOnCondition(sBuffer, True)

                ' Negation applies only to a completed evaluation. An exception always yields
                ' False, even when negation is set.
                If sData(3) = "1" Then
                    ' NOT
                    bRV = Not (bRV)
                End If

                Return bRV

            End If

            Return False

        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_ONCONDITION_trigger: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return False
        End Try


    End Function

    ' LINK WORKFLOWS
    Private Sub Trigger_WORKFLOW_START()

        Try
            ' go through all workflows...
            For Each workflow As clsWorkflow In gWorkflows
                If workflow.Enabled = enumEnabled.eEnabled Then
                    If workflow.Triggers Is Nothing = False Then
                        ' go through all triggers
                        For Each tTrig As TriggerType In workflow.Triggers
                            If tTrig.Trigger = "Workflow" And tTrig.Enabled = 1 Then
                                ' activate trigger for this workflow in daemons.dll!
                                workflow.Trigger = enumTrigger.eWorkflow
                            End If
                        Next tTrig
                    End If
                End If
            Next workflow

        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_WORKFLOW_START: " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Runs the named workflow as a child and returns its TriggerStatus. Returns False if no
    ''' workflow has exactly that name or if the run throws.
    ''' </summary>
    Private Function Trigger_WORKFLOW(ByVal sData() As String) As Boolean

        ' sData(0) : Name of workflow to run
        ' sData(1) : run as...

        ' force parent workflow to be silent...
        Dim bLogStatus As Boolean = gConfiguration.EnableLogging

        Try

            ' Statistics are updated while logging is still on; logging is switched off only for
            ' the child run.
            UpdateStatistics(True, "Workflow: " & sData(0), False)
            gConfiguration.EnableLogging = False

            ' start subflow
            DoForkWorkflow(sData(0), sData(1))

            ' get workflow object
            For Each subWorkflow As clsWorkflow In gWorkflows
                ' The first workflow with a case-sensitive exact name match wins.
                If subWorkflow.Name = sData(0) Then
                    ' return trigger status
                    Return subWorkflow.TriggerStatus
                End If
            Next subWorkflow

            ' error - subworkflow not found
            Return False

        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_WORKFLOW: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return False

        Finally
            ' reset to original state
            gConfiguration.EnableLogging = bLogStatus

        End Try
    End Function

    ' SYSLOG

    Private Sub Trigger_SYSLOG_STOP()
        ' Syslog trigger shut down
        Try

            ' After this, syslogQueue stays Nothing until OpenMessageQueue assigns it again.
            gSyslogEnabled = False
            If syslogQueue IsNot Nothing Then syslogQueue.Close()
            syslogQueue = Nothing

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the local private queue ".\Private$\&lt;ProductNameShort&gt;.syslog". Returns True
    ''' only if the queue exists and a peek on it succeeds.
    ''' </summary>
    Private Function OpenMessageQueue() As Boolean

        ' open the internal message queue in order to communicate
        ' with all central services like SNMPd and Syslogd
        Try
            If MessageQueue.Exists(".\Private$\" & gInfo.ProductNameShort & ".syslog") Then
                syslogQueue = New MessageQueue(".\Private$\" & gInfo.ProductNameShort & ".syslog")
                Try
                    Using c As System.Messaging.Cursor = syslogQueue.CreateCursor()
                        ' The peek probes read access. Any exception here is reported as an account
                        ' mismatch with the syslog service, and the function returns False.
                        PeekWithoutTimeout(syslogQueue, c, PeekAction.Current)
                    End Using
                Catch ex As Exception
                    LogMessage(">>> Could not access MessageQueue! Does this Daemon run with the same account as the Syslog Daemon?", LogMessageEnum.eSystemError, True)
                    Return False
                End Try
                Return True
            Else
                LogMessage(">>> ERROR: MessageQueue [.\" & gInfo.ProductNameShort & ".syslog] doesn't exist!", LogMessageEnum.eSystemError, True)
                Return False
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR: Could not open MessageQueue [.\" & gInfo.ProductNameShort & ".syslog]", LogMessageEnum.eSystemError, True)
            Return False
        End Try
    End Function

    ' EVENT LOG

    Private Sub Trigger_EVENTLOG_STOP()
        ' Event Log trigger shut down
        Try
            ' EnableRaisingEvents must be cleared before the reference is dropped; otherwise the
            ' log keeps raising events. The array keeps its length with Nothing entries, so a
            ' second call throws on the first element. That exception is swallowed, as is the one
            ' raised if the array was never assigned.
            For i As Integer = myEventLog.Count - 1 To 0 Step -1
                myEventLog(i).EnableRaisingEvents = False
                myEventLog(i) = Nothing
            Next
        Catch ex As Exception
        End Try
    End Sub


    '*
    '****************************************************************************************************
    ' Trigger external recordset START
    '****************************************************************************************************
    Private Function Trigger_FILE_RECORDSET(ByVal strHandle As String, ByVal strColumn As String) As String

        ' Returns every value of one column of a handle's table, each followed by ";". For
        ' example, values "a" and "b" give "a;b;", and an empty table gives "". Values that
        ' contain ";" are not escaped.
        Try

            Dim sValues As String = ""

            ' Handle and column names may contain variables, so they are resolved before lookup.
            ' An unknown handle or column is logged and yields "".
            strHandle = CommandInterpreter(strHandle)
            strColumn = CommandInterpreter(strColumn)

            ' loop through file list
            For Each dr As DataRow In gDatabase(strHandle).rsTable1.Rows
                sValues += dr(strColumn).ToString & ";"
            Next

            Return sValues

        Catch ex As Exception
            LogMessage(">>> ERROR in Trigger_FILE_RECORDSET: " & ex.Message, LogMessageEnum.eSystemError, True)
            Return ""
        End Try



    End Function


End Module
