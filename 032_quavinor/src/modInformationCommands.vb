Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml

''' <summary>
''' Workflow steps that gather information into a record-set handle (FTP listings, Active
''' Directory, the event log, RSS feeds, PDF summaries) or report to the web database.
''' </summary>
Partial Module modCommonDaemons

    ''' <summary>
    ''' FTPLIST/FTPSLIST/SFTPLIST: (1) handle, (2) host, (3) port, (4) user, (5) password, (6) root,
    ''' (7) sub-directories and directories flags, (8) file pattern, (9) timeout (s), (10) passive.
    ''' The listing (Name, Path, Size, IsDirectory) becomes the handle's record set.
    ''' </summary>
    Private Sub RunFTPlist(Data() As String)
        ReDim Preserve Data(25)
        Dim t As New DataTable(Data(1))
        t.Columns.Add("Name")
        t.Columns.Add("Path")
        t.Columns.Add("Size", GetType(Long))
        t.Columns.Add("IsDirectory", GetType(Boolean))
        Dim recursive As Boolean = Data(7).StartsWith("1"), withDirs As Boolean = Data(7).Length > 1 AndAlso Data(7)(1) = "1"c
        Dim pattern As String = If(Data(8) = "", "*", Data(8))
        Try
            If gLastCommand.ToUpper = "SFTPLIST" Then
                Dim client As New SBSimpleSftp.TElSimpleSFTPClient With {.Address = Data(2), .Port = If(IsNumeric(Data(3)), CInt(Data(3)), 22), .Username = Data(4), .Password = Data(5)}
                client.Open()
                Try
                    Dim entries As New ArrayList
                    client.ListDirectory(If(Data(6) = "", ".", Data(6)), entries)
                    For Each e As SBSftpCommon.TElSftpFileInfo In entries
                        If e.Name <> "." AndAlso e.Name <> ".." AndAlso e.Name Like pattern Then t.Rows.Add(e.Name, Data(6), 0L, False)
                    Next
                Finally
                    client.Close(True)
                    client.Dispose()
                End Try
            Else
                Using ftp As New Dart.Ftp.Ftp
                    ftp.Timeout = If(IsNumeric(Data(9)), CInt(Data(9)) * 1000, 30000)
                    ftp.Session.RemoteEndPoint = New Dart.Ftp.IPEndPoint(Data(2), If(IsNumeric(Data(3)), CInt(Data(3)), 21))
                    ftp.Session.Username = Data(4)
                    ftp.Session.Password = Data(5)
                    ftp.Session.ConnectType = If(Data(10) = "0", Dart.Ftp.DataConnectType.Port, Dart.Ftp.DataConnectType.Pasv)
                    If gLastCommand.ToUpper = "FTPSLIST" Then ftp.Session.Security.EncryptControl = Dart.Ftp.EncryptControl.AuthTLS
                    ftp.Connect()
                    ftp.Authenticate()
                    For Each e In If(recursive, ftp.ListDirectoryTree(If(Data(6) = "", "/", Data(6)), "", False), ftp.List(If(Data(6) = "", "/", Data(6)), "", Dart.Ftp.ListType.Full))
                        If e.IsDirectory AndAlso Not withDirs Then Continue For
                        If Not e.IsDirectory AndAlso Not e.Name Like pattern Then Continue For
                        t.Rows.Add(e.Name, Path.GetDirectoryName(e.FullName).Replace("\", "/"), e.Size, e.IsDirectory)
                    Next
                    ftp.Close()
                End Using
            End If
            SaveToRecordHandle(Data(1), t, Data(1))
            LogMessage(" • " & t.Rows.Count.ToString & " entries listed from [" & Data(2) & "]", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in FTPlist: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' ADINFO: (1) handle, (2) domain, (4) OU, (5) GROUP/CONTACT/OU/MEMBERS/USER, (6) the properties
    ''' (name MASTER_SEP_7 ..., joined by MASTER_SEP_4), (7) include the subtree, (8) LDAP filter,
    ''' (10)/(11) user and password. Each found object is a record of its properties.
    ''' </summary>
    Private Sub RunADinfo(Data() As String)
        ReDim Preserve Data(12)
        Try
            Dim path As String = "LDAP://" & Data(2) & If(Data(4) <> "", "/" & Data(4), "")
            Dim root As New DirectoryServices.DirectoryEntry(path)
            If Data(11) <> "" Then root = New DirectoryServices.DirectoryEntry(path, Data(11), Data(12).Replace(PWIDENT, ""))
            Dim objectFilter As String = ADobjectFilter(Data(5))
            Dim searcher As New DirectoryServices.DirectorySearcher(root, If(Data(8) <> "", "(&" & objectFilter & Data(8) & ")", objectFilter))
            searcher.SearchScope = If(Data(7) = "1", DirectoryServices.SearchScope.Subtree, DirectoryServices.SearchScope.OneLevel)
            Dim props As List(Of String) = Split(Data(6), MASTER_SEP_4, -1, CompareMethod.Text).Where(Function(p) p <> "").Select(Function(p) Split(p, MASTER_SEP_7, -1, CompareMethod.Text)(0)).ToList()
            If props.Count = 0 Then props.AddRange({"name", "distinguishedName"})
            Dim t As New DataTable(Data(1))
            For Each p In props
                searcher.PropertiesToLoad.Add(p)
                t.Columns.Add(p)
            Next
            For Each result As DirectoryServices.SearchResult In searcher.FindAll()
                t.Rows.Add(props.Select(Function(p) If(result.Properties.Contains(p), String.Join(";", result.Properties(p).Cast(Of Object).Select(Function(v) v.ToString)), "")).ToArray())
            Next
            SaveToRecordHandle(Data(1), t, Data(1))
            LogMessage(" • " & t.Rows.Count.ToString & " object(s) found in [" & path & "]", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in ADinfo: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Function ADobjectFilter(strType As String) As String
        Select Case strType
            Case "GROUP", "MEMBERS" : Return "(objectClass=group)"
            Case "CONTACT" : Return "(objectClass=contact)"
            Case "OU" : Return "(objectClass=organizationalUnit)"
            Case Else : Return "(&(objectClass=user)(objectCategory=person))"
        End Select
    End Function

    ''' <summary>
    ''' READEVENTLOG: (1) LOCAL/REMOTE, (2) machine, (3) handle, (4) log, (5) the entry types
    ''' (information, warning, error, audit success, audit failure as "1"/"0"), (6)-(9) date filter
    ''' (from, to, today only), (10) category, (11) source, (12) the columns to keep.
    ''' </summary>
    Private Sub RunReadEventLog(Data() As String)
        ReDim Preserve Data(12)
        Try
            Dim machine As String = If(Data(1) = "REMOTE" AndAlso Data(2) <> "", Data(2), ".")
            Dim types As String = Data(5).PadRight(5, "1"c)
            Dim wanted As New List(Of EventLogEntryType)
            If types(0) = "1"c Then wanted.Add(EventLogEntryType.Information)
            If types(1) = "1"c Then wanted.Add(EventLogEntryType.Warning)
            If types(2) = "1"c Then wanted.Add(EventLogEntryType.Error)
            If types(3) = "1"c Then wanted.Add(EventLogEntryType.SuccessAudit)
            If types(4) = "1"c Then wanted.Add(EventLogEntryType.FailureAudit)
            Dim names() As String = {"Source", "TimeGenerated", "TimeWritten", "EventID", "MachineName", "UserName", "Data", "Category", "Message"}
            Dim columns As String = Data(12).PadRight(names.Length, "1"c)
            Dim t As New DataTable(Data(3))
            t.Columns.Add("EntryType")
            For i As Integer = 0 To names.Length - 1
                If columns(i) = "1"c Then t.Columns.Add(names(i))
            Next
            Dim dateFrom As Date = Date.MinValue, dateTo As Date = Date.MaxValue
            If Data(9) = "1" Then
                dateFrom = Date.Today : dateTo = Date.Today.AddDays(1)
            ElseIf Data(6) = "1" Then
                If IsDate(Data(7)) Then dateFrom = CDate(Data(7))
                If IsDate(Data(8)) Then dateTo = CDate(Data(8))
            End If
            Using log As New EventLog(Data(4), machine)
                For Each entry As EventLogEntry In log.Entries
                    If Not wanted.Contains(entry.EntryType) Then Continue For
                    If entry.TimeGenerated < dateFrom OrElse entry.TimeGenerated > dateTo Then Continue For
                    If Data(10) <> "" AndAlso entry.Category <> Data(10) Then Continue For
                    If Data(11) <> "" AndAlso entry.Source <> Data(11) Then Continue For
                    Dim values() As Object = {entry.Source, entry.TimeGenerated, entry.TimeWritten, entry.InstanceId, entry.MachineName, entry.UserName, Convert.ToBase64String(entry.Data), entry.Category, entry.Message}
                    Dim row As DataRow = t.NewRow()
                    row("EntryType") = entry.EntryType.ToString
                    For i As Integer = 0 To names.Length - 1
                        If columns(i) = "1"c Then row(names(i)) = values(i)
                    Next
                    t.Rows.Add(row)
                Next
            End Using
            SaveToRecordHandle(Data(3), t, Data(3))
            LogMessage(" • " & t.Rows.Count.ToString & " event(s) read from [" & Data(4) & "]", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in ReadEventLog: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' PROCESMONITOR: (1) server, (2) status, (3) message (lines joined by MASTER_SEP_M) for the
    ''' web process monitor (WEB_PROCESMONITOR_SERVERS).
    ''' </summary>
    Private Sub RunProcesMonitor(Data() As String)
        ReDim Preserve Data(3)
        If Not OpenTrackingDatabase(False) Then
            LogMessage(">>> ERROR in ProcesMonitor: the WEB database is not available", LogMessageEnum.eError, True)
            Exit Sub
        End If
        If dbExecute(gDatabase("WEB"), "UPDATE WEB_PROCESMONITOR_SERVERS SET colStatus={0},colInfo={1} WHERE colName={2}", Data(2), Replace(Data(3), MASTER_SEP_M, vbCrLf), Data(1)) Then
            LogMessage(" • process monitor [" & Data(1) & "] set to " & Data(2), LogMessageEnum.eNormal, gAutoLog)
        End If
        CloseTrackingDB()
    End Sub

    ''' <summary>
    ''' READRSS: (1) feed address, (2)/(3) keep the items as record set of a handle, (4)/(5) save the
    ''' feed to a file, (6) STANDARD (RSS items), ATOM (entries) or CUSTOM (the elements at path (8)),
    ''' (7) strip name spaces.
    ''' </summary>
    Private Sub DoReadRSS(Data() As String)
        ReDim Preserve Data(9)
        Try
            Dim xml As String
            Using client As New Net.WebClient With {.Encoding = Text.Encoding.UTF8}
                xml = client.DownloadString(Data(1))
            End Using
            If Data(7) = "1" Then xml = Regex.Replace(Regex.Replace(xml, "\sxmlns(:\w+)?=""[^""]*""", ""), "<(/?)\w+:", "<$1")
            If Data(4) = "1" AndAlso Data(5) <> "" Then File.WriteAllText(Data(5), xml)
            If Data(2) = "1" Then
                Dim doc As New XmlDocument
                doc.LoadXml(xml)
                Dim ns As New XmlNamespaceManager(doc.NameTable)
                ns.AddNamespace("a", "http://www.w3.org/2005/Atom")
                Dim items As XmlNodeList
                Select Case Data(6)
                    Case "ATOM" : items = doc.SelectNodes(If(Data(7) = "1", "//entry", "//a:entry"), ns)
                    Case "CUSTOM" : items = doc.SelectNodes(Data(8), ns)
                    Case Else : items = doc.SelectNodes("//item")
                End Select
                Dim t As New DataTable(Data(3))
                For Each item As XmlNode In items
                    Dim row As New Dictionary(Of String, String)
                    For Each child As XmlNode In item.ChildNodes
                        If child.NodeType <> XmlNodeType.Element Then Continue For
                        Dim value As String = If(child.InnerText <> "", child.InnerText, If(child.Attributes("href") IsNot Nothing, child.Attributes("href").Value, ""))
                        If Not row.ContainsKey(child.LocalName) Then row(child.LocalName) = value
                    Next
                    For Each k In row.Keys
                        If Not t.Columns.Contains(k) Then t.Columns.Add(k)
                    Next
                    Dim r As DataRow = t.NewRow()
                    For Each kv In row
                        r(kv.Key) = kv.Value
                    Next
                    t.Rows.Add(r)
                Next
                SaveToRecordHandle(Data(3), t, Data(3))
                LogMessage(" • " & t.Rows.Count.ToString & " item(s) read from [" & Data(1) & "]", LogMessageEnum.eNormal, gAutoLog)
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in ReadRSS: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' PDF_GETPDFSUMMARY: (1) handle, (2) PDF file - page count and document information (Title,
    ''' Author, Subject, Keywords, Creator, Producer) as a one-record record set.
    ''' </summary>
    Private Sub RunPDF_GetPDFsummary(Data() As String)
        ReDim Preserve Data(2)
        Try
            Using pdf = UglyToad.PdfPig.PdfDocument.Open(Data(2))
                Dim info = pdf.Information
                Dim t As New DataTable(Data(1))
                For Each col In {"File", "Pages", "Title", "Author", "Subject", "Keywords", "Creator", "Producer", "Version"}
                    t.Columns.Add(col)
                Next
                t.Rows.Add(Data(2), pdf.NumberOfPages, info.Title, info.Author, info.Subject, info.Keywords, info.Creator, info.Producer, pdf.Version.ToString(Globalization.CultureInfo.InvariantCulture))
                SaveToRecordHandle(Data(1), t, Data(1))
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in PDF_GetPDFsummary: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' UPDATEWEBCONFIG: this daemon's workflows into WEB_CONFIG (one row each: type, interval,
    ''' hot folder, commands); (1) "1" includes disabled workflows.
    ''' </summary>
    Private Sub DoUpdateWebConfig(Data() As String)
        ReDim Preserve Data(1)
        If Not OpenTrackingDatabase(False) Then
            LogMessage(">>> ERROR in UpdateWebConfig: the WEB database is not available", LogMessageEnum.eError, True)
            Exit Sub
        End If
        Try
            Dim db As clsDatabase = gDatabase("WEB")
            dbExecute(db, "DELETE FROM WEB_CONFIG WHERE colServer={0} AND colDaemon={1}", My.Computer.Name, CInt(Val(dInstance)))
            Dim id As Integer = 1
            For Each wf As clsWorkflow In gWorkflows
                If Data(1) <> "1" AndAlso wf.Enabled <> enumEnabled.eEnabled Then Continue For
                Dim commands As New Text.StringBuilder
                For c As Integer = 1 To wf.CommandsCounter
                    commands.AppendLine(wf.Commands(c).Command)
                Next
                dbExecute(db, "INSERT INTO WEB_CONFIG (colID,colServer,colDaemon,colDaemonDescription,colWorkflowName,colWorkflowType,colCommands,colComments,colHotfolder,colInterval) VALUES ({0},{1},{2},{3},{4},{5},{6},{7},{8},{9})",
                          id, My.Computer.Name, CInt(Val(dInstance)), gConfiguration.Title, wf.Name, wf.Trigger.ToString, commands.ToString, "", wf.ScanDirectory, wf.Interval)
                id += 1
            Next
            LogMessage(" • web configuration updated (" & (id - 1).ToString & " workflows)", LogMessageEnum.eNormal, gAutoLog)
        Catch ex As Exception
            LogMessage(">>> ERROR in UpdateWebConfig: " & ex.Message, LogMessageEnum.eError, True)
        Finally
            CloseTrackingDB()
        End Try
    End Sub

    ''' <summary>
    ''' VISUALEXPORTER runs a layout made in the manager's visual exporter designer, which is not
    ''' part of this installation, so the step reports that.
    ''' </summary>
    Private Sub RunVisualExporter(Data() As String)
        LogMessage(">>> ERROR in VisualExporter: the visual exporter layouts are not available in this installation", LogMessageEnum.eError, True)
    End Sub

    ''' <summary>
    ''' Encrypts a configuration file in place with this machine's key, the way GetDecrypted reads
    ''' it back; an encrypted file is left as it is.
    ''' </summary>
    Friend Sub EncryptFile(strFilename As String)
        Try
            If isEncrypted(strFilename) Then Exit Sub
            Dim strInfo As String = File.ReadAllText(strFilename, Text.Encoding.Default)
            File.WriteAllText(strFilename, newEncrypt(strInfo, GetMachineID), Text.Encoding.Default)
        Catch ex As Exception
            LogMessage(">>> ERROR in EncryptFile: " & ex.Message, LogMessageEnum.eSystemError, True)
        End Try
    End Sub

End Module
