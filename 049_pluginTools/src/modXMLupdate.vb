' Edits an XML file according to a command's field array: it either sets node values, removes
' whole records, or inserts a new element, with Data(6) choosing which. Each of the three workers
' follows the same sequence. It loads the file into an XmlDocument and registers every namespace
' the document declares, with the default namespace under the prefix "ns", so that user XPath can
' address prefixed nodes. It then scans the raw file for the XML declaration and encoding, edits
' through an XPathNavigator, and writes the result back either over the input or to the path in
' Data(3). Failures are logged rather than rethrown.
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath

Module modXMLupdate
    Friend Sub RunXMLupdate(ByVal Data() As String, ByVal orgData As String())
        Try
            ' An empty mode defaults to "0" (set values). Arrays are reference types, so this
            ' assignment is also visible in the caller's array despite ByVal. A mode other than
            ' "0", "1" or "2" runs no worker and only logs the start and "Done".
            If Data(6) = "" Then Data(6) = "0"
            LogMessage("-- Updating XML file [" & Data(1) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • encoding outputfile: " & Data(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Select Case Data(6)
                Case "0"
                    SetValues(Data, orgData)
                Case "1"
                    RemoveTags(Data, orgData)
                Case "2"
                    InsertTag(Data, orgData)
            End Select
            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            ' Each worker catches its own exceptions, so this handler only sees failures in the
            ' logging and dispatch lines here.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Sub InsertTag(ByVal Data() As String, ByVal orgData As String())
        LogMessage(" • option: Insert Tag", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Dim strOutputFile = IO.Path.GetTempFileName()
        Dim nav As XPathNavigator
        Dim xnsm As XmlNamespaceManager
        Dim ns As String
        Dim encoding As System.Text.Encoding

        Try
            Dim doc As New XmlDocument()
            doc.Load(Data(1))

            nav = doc.CreateNavigator
            xnsm = New XmlNamespaceManager(nav.NameTable)
            ns = ""
            ' A namespace node's parent is its element, so ../.. is that element's parent. The
            ' filter keeps only namespaces whose URI is not already in scope on the parent, which
            ' means inherited copies are not registered again for every descendant element.
            For Each nsNode As XPathNavigator In nav.Select("//namespace::*[not(. = ../../namespace::*)]", xnsm)
                ' A default namespace has an empty prefix, which XPath cannot use. Mapping it to
                ' "ns" lets a query such as //ns:item match elements in the default namespace.
                If nsNode.LocalName = "" Then
                    xnsm.AddNamespace("ns", nsNode.Value)
                    ' ns receives the URI bound to the prefix requested in Data(14); "ns" picks
                    ' the default namespace. If no declaration has that prefix, ns stays empty.
                    If Data(14) = "ns" Then ns = nsNode.Value
                    LogMessage(" • added default namespace ns:" & nsNode.Value, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    xnsm.AddNamespace(nsNode.LocalName, nsNode.Value)
                    If Data(14) = nsNode.LocalName Then ns = nsNode.Value
                    LogMessage(" • added namespace " & nsNode.LocalName & ":" & nsNode.Value, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            Next

            Dim xmlDectag As String = ""

            ' This is the fallback when the file has no XML declaration. Because GetEncoding is
            ' only called inside the declaration branch, an encoding named in Data(5) takes effect
            ' only for files that carry a declaration.
            encoding = System.Text.Encoding.Default

            Using reader As XmlTextReader = New XmlTextReader(Data(1))
                ' Without a resolver, the scan does not fetch any external DTD or entity the file
                ' refers to.
                reader.XmlResolver = Nothing
                ' The whole file is read, but only the declaration node is acted on. reader.Value
                ' holds the text inside <?xml ... ?>, for example version="1.0" encoding="utf-8".
                Do While (reader.Read())
                    Select Case reader.NodeType
                        Case XmlNodeType.XmlDeclaration
                            If Data(5) = "AUTODETECT" Then
                                If reader.Encoding IsNot Nothing Then
                                    encoding = reader.Encoding
                                    ' encoding.ToString gives the type name, and the regex strips
                                    ' the namespace for the log. For example,
                                    ' "System.Text.UTF8Encoding" is logged as "UTF8Encoding".
                                    LogMessage(" • detected encoding from xml-file: " & Regex.Replace(encoding.ToString, "system.text.(.+)", "$1", RegexOptions.IgnoreCase), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                Else
                                    encoding = GetEncoding(Data(5), Data(1))
                                    LogMessage(" • detected encoding: " & Regex.Replace(encoding.ToString, "system.text.(.+)", "$1", RegexOptions.IgnoreCase), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                End If
                            Else
                                encoding = GetEncoding(Data(5), "")
                            End If
                            xmlDectag = reader.Value
                            ' When an encoding is forced, the declaration is rewritten to name it,
                            ' so the encoding attribute matches the bytes that WriteAllText
                            ' produces later.
                            If Data(5) <> "AUTODETECT" Then xmlDectag = WithEncoding(xmlDectag, encoding)
                    End Select
                Loop
                reader.Close()
            End Using

            LogMessage(" • busy ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            Dim recs As Integer = 0
            ' Data(11) is evaluated with the namespace manager built above, so prefixes from the
            ' file and "ns" are usable. Each match receives its own new element.
            For Each record As XPathNavigator In nav.Select(Data(11), xnsm)
                ' InsertBefore yields a writer whose output becomes the matched node's preceding
                ' sibling. The element is placed into the document when the Using block closes the
                ' writer.
                Using writer As XmlWriter = record.InsertBefore
                    If Data(14) <> "" Then
                        ' The four-argument overload writes Data(12) as a local name in namespace
                        ' ns under prefix Data(14). Data(13) becomes the element's text.
                        writer.WriteElementString(Data(14), Data(12), ns, Data(13))
                    Else
                        writer.WriteElementString(Data(12), Data(13))
                    End If
                    recs += 1
                End Using
            Next


            ' Output is produced only if at least one element was inserted.
            If recs > 0 Then
                nav.MoveToRoot()

                If Data(2) = "1" Then
                    ' The XPath view of the document has no declaration node, so the captured
                    ' declaration text is prepended by hand. The result is written to the
                    ' temporary file first and only then copied over the input, so a failing write
                    ' leaves the input as it was.
                    IO.File.WriteAllText(strOutputFile, If(xmlDectag = "", "", "<?xml " & xmlDectag & "?>" & vbNewLine) & nav.OuterXml, encoding)
                    modCommon._FileCopy(strOutputFile, Data(1), True)
                    LogMessage(" • updated inputfile", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    IO.File.WriteAllText(Data(3), If(xmlDectag = "", "", "<?xml " & xmlDectag & "?>" & vbNewLine) & nav.OuterXml, encoding)
                    LogMessage(" • output written to [" & Data(3) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            Else
                If Data(2) = "1" Then
                    LogMessage(" • inputfile is unchanged", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    ' With nothing inserted and a separate output requested, the input is copied
                    ' unchanged so the output path still receives a file.
                    modCommon._FileCopy(Data(1), Data(3), True)
                    LogMessage(" • copied inputfile [" & Data(1) & " to [" & Data(3) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' GetTempFileName creates an empty file when it is called, so cleanup is needed on
            ' every path, including the error path.
            If FileExists(strOutputFile) Then File.Delete(strOutputFile)
            xnsm = Nothing
            nav = Nothing
        End Try
    End Sub

    Private Sub RemoveTags(ByVal Data() As String, ByVal orgData As String())
        ' Data(9) holds "REMOVE" or "KEEP", which selects the filtering rule below.
        LogMessage(" • option: " & Data(9) & " Tags", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Dim strOutputFile = IO.Path.GetTempFileName()
        Dim nav As XPathNavigator
        Dim xnsm As XmlNamespaceManager
        Dim xmlDectag As String
        Dim encoding As System.Text.Encoding

        Try
            Dim doc As New XmlDocument()
            doc.Load(Data(1))

            nav = doc.CreateNavigator
            xnsm = New XmlNamespaceManager(nav.NameTable)
            For Each nsNode As XPathNavigator In nav.Select("//namespace::*[not(. = ../../namespace::*)]", xnsm)
                If nsNode.LocalName = "" Then
                    xnsm.AddNamespace("ns", nsNode.Value)
                    LogMessage(" • added default namespace ns:" & nsNode.Value, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    xnsm.AddNamespace(nsNode.LocalName, nsNode.Value)
                    LogMessage(" • added namespace " & nsNode.LocalName & ":" & nsNode.Value, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            Next

            xmlDectag = ""

            encoding = System.Text.Encoding.Default

            Using reader As XmlTextReader = New XmlTextReader(Data(1))
                reader.XmlResolver = Nothing
                Do While (reader.Read())
                    Select Case reader.NodeType
                        Case XmlNodeType.XmlDeclaration
                            If Data(5) = "AUTODETECT" Then
                                If reader.Encoding IsNot Nothing Then
                                    encoding = reader.Encoding
                                    LogMessage(" • detected encoding from xml-file: " & Regex.Replace(encoding.ToString, "system.text.(.+)", "$1", RegexOptions.IgnoreCase), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                Else
                                    encoding = GetEncoding(Data(5), Data(1))
                                    LogMessage(" • detected encoding: " & Regex.Replace(encoding.ToString, "system.text.(.+)", "$1", RegexOptions.IgnoreCase), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                End If
                            Else
                                encoding = GetEncoding(Data(5), "")
                            End If
                            xmlDectag = reader.Value
                            If Data(5) <> "AUTODETECT" Then xmlDectag = WithEncoding(xmlDectag, encoding)
                    End Select
                Loop
                reader.Close()
            End Using

            ' lst holds every ID/XPath pair. Pairs that share an ID form one condition, and all of
            ' its XPaths must match for a record to count.
            Dim lst As New List(Of clsEntry)
            ' The Collection is keyed by ID, so it ends up with each distinct ID once, in the
            ' order first seen.
            Dim lstIDs As New Microsoft.VisualBasic.Collection

            If Data(10) <> "" Then
                LogMessage(" • using configuration from file [" & Data(10) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                ' Each non-empty line has the form ID]#[XPath. The file is decoded with the
                ' encoding determined for the XML file. A line without the separator makes index 1
                ' out of range, and the outer Catch then aborts the operation with nothing
                ' written.
                For Each xPathTag As String In Split(IO.File.ReadAllText(Data(10), encoding), vbNewLine, -1, CompareMethod.Text)
                    If xPathTag <> "" Then
                        Dim e As New clsEntry
                        e.ID = Split(xPathTag, "]#[", -1, CompareMethod.Text)(0)
                        e.XPath = Split(xPathTag, "]#[", -1, CompareMethod.Text)(1)
                        lst.Add(e)
                        Try
                            ' Adding an ID that is already present throws a duplicate-key
                            ' exception. It is swallowed because that ID's pair is already
                            ' recorded in lst.
                            lstIDs.Add(e.ID, e.ID)
                        Catch ex As Exception
                        End Try
                    End If
                Next
            Else
                ' Without a configuration file, the pairs come from Data(8): entries separated by
                ' MASTER_SEP_M, with ID and XPath inside each entry separated by MASTER_SEP_8.
                For Each xPathTag As String In Split(Data(8), MASTER_SEP_M, -1, CompareMethod.Text)
                    If xPathTag <> "" Then
                        Dim e As New clsEntry
                        e.ID = Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(0)
                        e.XPath = Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(1)
                        lst.Add(e)
                        Try
                            lstIDs.Add(e.ID, e.ID)
                        Catch ex As Exception
                        End Try
                    End If
                Next
            End If

            LogMessage(" • busy ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            Dim recs As Integer = 0

            Dim bContinue As Boolean = True

            ' REMOVE deletes every record selected by Data(7) that satisfies an ID group. Example:
            ' ID "A" with XPaths "b" and "c" removes <r><b/><c/></r> but keeps <r><b/></r>.
            If Data(9) = "REMOVE" Then
                For Each ID As String In lstIDs
                    bContinue = True

                    ' One record is deleted per pass and the selection is then rebuilt. Passes
                    ' repeat until a full pass over the records deletes nothing.
                    Do While bContinue
                        bContinue = False
                        For Each record As XPathNavigator In nav.Select(Data(7), xnsm)
                            For Each e As clsEntry In lst
                                If e.ID = ID Then
                                    ' The entry's XPath is evaluated with the record as context
                                    ' node, so relative paths look inside the record. The first
                                    ' failing XPath in the group stops the check with bContinue
                                    ' False.
                                    bContinue = record.Select(e.XPath, xnsm).Count > 0
                                    If Not bContinue Then Exit For
                                End If
                            Next
                            If bContinue Then
                                ' The iterator from nav.Select was built before this deletion, so
                                ' the loop exits and a fresh selection is made on the next pass.
                                record.DeleteSelf()
                                recs += 1
                                Exit For
                            End If
                        Next
                    Loop

                Next
                LogMessage(" • removed " & recs.ToString & " record(s)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

            If Data(9) = "KEEP" Then
                ' KEEP works in two phases. It first fingerprints every record that satisfies any
                ' ID group, then deletes all records whose fingerprint is not on that list.
                Dim lstHashes As New List(Of Integer)
                For Each ID As String In lstIDs
                    For Each record As XPathNavigator In nav.Select(Data(7), xnsm)
                        bContinue = False
                        For Each e As clsEntry In lst
                            If e.ID = ID Then
                                bContinue = record.Select(e.XPath, xnsm).Count > 0
                                If Not bContinue Then Exit For
                            End If
                        Next
                        ' The hash of a record's serialized text stands in for its identity,
                        ' because the deletions in the second phase would otherwise invalidate
                        ' references to the records.
                        If bContinue Then lstHashes.Add(record.OuterXml.GetHashCode)
                    Next
                Next

                Dim bRemove As Boolean
                bContinue = True
                ' Like REMOVE, this deletes one record per pass and reselects until a pass removes
                ' nothing. recs counts the deletions.
                Do While bContinue
                    bContinue = False
                    For Each record As XPathNavigator In nav.Select(Data(7), xnsm)
                        bRemove = True
                        For Each h In lstHashes
                            ' Records with identical serialized text have the same hash, so an
                            ' exact duplicate of a kept record is kept as well.
                            If record.OuterXml.GetHashCode = h Then
                                bRemove = False
                                Exit For
                            End If
                        Next
                        If bRemove Then
                            record.DeleteSelf()
                            bContinue = True
                            recs += 1
                            Exit For
                        End If
                    Next
                Loop

                LogMessage(" • removed " & recs.ToString & " record(s)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

            ' recs counts deleted records. If Data(9) is neither "REMOVE" nor "KEEP", recs stays 0
            ' and the file is treated as unchanged.
            If recs > 0 Then
                nav.MoveToRoot()
                If Data(2) = "1" Then
                    IO.File.WriteAllText(strOutputFile, If(xmlDectag = "", "", "<?xml " & xmlDectag & "?>" & vbNewLine) & nav.OuterXml, encoding)
                    modCommon._FileCopy(strOutputFile, Data(1), True)
                    LogMessage(" • updated inputfile", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    IO.File.WriteAllText(Data(3), If(xmlDectag = "", "", "<?xml " & xmlDectag & "?>" & vbNewLine) & nav.OuterXml, encoding)
                    LogMessage(" • output written to [" & Data(3) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            Else
                If Data(2) = "1" Then
                    LogMessage(" • inputfile is unchanged", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    modCommon._FileCopy(Data(1), Data(3), True)
                    LogMessage(" • copied inputfile [" & Data(1) & " to [" & Data(3) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            End If


        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If FileExists(strOutputFile) Then File.Delete(strOutputFile)
            xnsm = Nothing
            nav = Nothing
        End Try
    End Sub

    Private Sub SetValues(ByVal Data() As String, ByVal orgData As String())
        LogMessage(" • option: Update XML", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Dim strOutputFile = IO.Path.GetTempFileName()
        Dim nav As XPathNavigator
        Dim xnsm As XmlNamespaceManager
        Dim xmlDectag As String
        Dim encoding As System.Text.Encoding


        Try
            Dim doc As New XmlDocument()
            doc.Load(Data(1))

            nav = doc.CreateNavigator
            xnsm = New XmlNamespaceManager(nav.NameTable)
            For Each nsNode As XPathNavigator In nav.Select("//namespace::*[not(. = ../../namespace::*)]", xnsm)
                If nsNode.LocalName = "" Then
                    xnsm.AddNamespace("ns", nsNode.Value)
                    LogMessage(" • added default namespace ns:" & nsNode.Value, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    xnsm.AddNamespace(nsNode.LocalName, nsNode.Value)
                    LogMessage(" • added namespace " & nsNode.LocalName & ":" & nsNode.Value, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                End If
            Next

            xmlDectag = ""

            encoding = System.Text.Encoding.Default

            Using reader As XmlTextReader = New XmlTextReader(Data(1))
                reader.XmlResolver = Nothing
                Do While (reader.Read())
                    Select Case reader.NodeType
                        Case XmlNodeType.XmlDeclaration
                            If Data(5) = "AUTODETECT" Then
                                If reader.Encoding IsNot Nothing Then
                                    encoding = reader.Encoding
                                    LogMessage(" • detected encoding from xml-file: " & Regex.Replace(encoding.ToString, "system.text.(.+)", "$1", RegexOptions.IgnoreCase), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                Else
                                    encoding = GetEncoding(Data(5), Data(1))
                                    LogMessage(" • detected encoding: " & Regex.Replace(encoding.ToString, "system.text.(.+)", "$1", RegexOptions.IgnoreCase), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                                End If
                            Else
                                encoding = GetEncoding(Data(5), "")
                            End If
                            xmlDectag = reader.Value
                            If Data(5) <> "AUTODETECT" Then xmlDectag = WithEncoding(xmlDectag, encoding)
                    End Select
                Loop
                reader.Close()
            End Using

            ' Data(4) holds update specs separated by MASTER_SEP_M. Each spec has fields separated
            ' by MASTER_SEP_8: XPath, new value, and an optional required current value. A spec
            ' with fewer than three fields throws, and the outer Catch logs it.
            For Each xPathTag As String In Split(Data(4), MASTER_SEP_M, -1, CompareMethod.Text)
                If xPathTag <> "" Then
                    For Each record As XPathNavigator In nav.Select(Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(0), xnsm)
                        ' An empty third field updates every matched node. Otherwise a node is
                        ' updated only when its current Value equals that field exactly. For
                        ' example, "//price", "10", "5" changes only prices that read 5.
                        If Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(2) = "" Or (Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(2) <> "" And record.Value = Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(2)) Then
                            If record.Value <> "" Then
                                LogMessage(" • update: " & Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(0) & " = " & Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(1) & " (old value: " & record.Value & ")", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                            Else
                                LogMessage(" • update: " & Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(0) & " = " & Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                            End If
                            ' SetValue replaces the node's content with the plain text of the
                            ' second field. For an element, any child elements are replaced as
                            ' well.
                            record.SetValue(Split(xPathTag, MASTER_SEP_8, -1, CompareMethod.Text)(1))
                        End If
                    Next

                End If
            Next

            ' Unlike the other two options, the file is written whether or not any node matched.
            nav.MoveToRoot()

            If Data(2) = "1" Then
                IO.File.WriteAllText(strOutputFile, If(xmlDectag = "", "", "<?xml " & xmlDectag & "?>" & vbNewLine) & nav.OuterXml, encoding)
                modCommon._FileCopy(strOutputFile, Data(1), True)
                LogMessage(" • updated inputfile", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Else
                IO.File.WriteAllText(Data(3), If(xmlDectag = "", "", "<?xml " & xmlDectag & "?>" & vbNewLine) & nav.OuterXml, encoding)
                LogMessage(" • output written to [" & Data(3) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            If FileExists(strOutputFile) Then File.Delete(strOutputFile)
            xnsm = Nothing
            nav = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The declaration's encoding attribute is rewritten to name the given encoding. A declaration
    ''' without one is returned unchanged; no attribute is added.
    ''' </summary>
    Private Function WithEncoding(xmlDectag As String, encoding As System.Text.Encoding) As String
        ' Example: with a UTF-8 encoding, version="1.0" encoding='iso-8859-1' becomes
        ' version="1.0" encoding="utf-8". WebName supplies the lower-case name.
        Return Regex.Replace(xmlDectag, "encoding\s*=\s*[""'][^""']*[""']", "encoding=""" & encoding.WebName & """")
    End Function
    ''' <summary>
    ''' Holds one ID/XPath pair for RemoveTags. Several instances may share an ID, and each shared
    ''' ID's XPaths are tested together against a record.
    ''' </summary>
    Private Class clsEntry
        Public ID As String = ""
        Public XPath As String = ""
    End Class

End Module
