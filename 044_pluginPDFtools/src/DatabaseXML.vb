' Treats an XML file as a query source. Open loads the file into a read-only XPathDocument and
' registers its namespace declarations. Query evaluates an XPath expression and flattens the
' matched nodes into a table named xml inside a fresh DataSet, which ReadDataset hands out. The
' layout is set by lHorizontal: vertical gives a row per node and per attribute, and horizontal
' gives a row per match with a column per name. The navigator, namespace manager, layout flag and
' the shared tree position are fields, so Open must precede Query, and the recursive helpers
' depend on the order in which they write lTreeInfo.
#Region "IMPORTS"

Imports System.Xml
Imports System.Xml.Xpath
Imports System.Data
Imports System.Text.RegularExpressions

#End Region

<System.Runtime.InteropServices.ComVisible(False)>
Class DatabaseXML
    '
    ' - This class provides method and properties to interact with MICROSOFT XML-FILES
    '
    ' Disclaimer:   No more node-tree navigation, it's only a simple xml-xpath query in DB style
    '               Each node is equivalent to a DB-record
    '               Implemented after many hours trying to develop a standard node-tree to DB-record driver
    '               This is a much more simpler way to do it 
    '
    Private xDOC As XPathDocument
    ''' <summary>
    ''' Navigator over xDOC that Query runs its XPath on. Until Open succeeds, or after Close, Query
    ''' fails and sets ErrorMessage.
    ''' </summary>
    Private xNAV As XPathNavigator
    Private xITT As XPathNodeIterator
    ''' <summary>
    ''' Holds the prefixes Open found in the file. Every XPath in Query is resolved against it, so a
    ''' query must use these prefixes, with ns standing for the default namespace.
    ''' </summary>
    Private xMAN As Xml.XmlNamespaceManager
    '
    Private lTreeInfo As String = ""
    '
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300
    Private lXMLfile As String = ""
    ''' <summary>
    ''' Replaced by a new DataSet on each XPath query, so results never accumulate. A
    ''' horizontaloutput statement leaves it as it was.
    ''' </summary>
    Private dbDataset As DataSet = New DataSet
    Private lOpen As Boolean = False
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    Private lLastTimeDuration As Integer
    Private lTransaction As Boolean = False
    ''' <summary>
    ''' False gives the vertical layout with ten fixed columns. True gives one row per match, with
    ''' i_ columns for elements and a_ columns for attributes.
    ''' </summary>
    Private lHorizontal As Boolean = False
    '-----------------------------------------
    Public WriteOnly Property HorizontalOutput() As Boolean
        Set(ByVal Value As Boolean)
            ' Same switch as the horizontaloutput= statement in Query; it takes effect at the next
            ' query.
            lHorizontal = Value
        End Set
    End Property
    '-----------------------------------------
    Public ReadOnly Property LastDuration() As Integer
        Get
            LastDuration = lLastTimeDuration
        End Get
    End Property
    '-----------------------------------------
    '   is non Query
    '-----------------------------------------
    Public ReadOnly Property isNonQuery() As Boolean
        Get
            isNonQuery = lIsNonquery
        End Get
    End Property
    '-----------------------------------------
    '   Affected records (for NON-QUERY)
    '-----------------------------------------
    Public ReadOnly Property AffectedRecords() As Integer
        Get
            AffectedRecords = lAffectedRecords
        End Get
    End Property
    '-----------------------------------------
    '   Last error message
    '-----------------------------------------
    Public ReadOnly Property ErrorMessage() As String
        Get
            ErrorMessage = lErrorMessage
        End Get
    End Property
    '-----------------------------------------
    '   Schema tables
    '-----------------------------------------
    Public ReadOnly Property SchemaTables() As DataTable
        Get
            ' Returns a table with no columns. The tableName argument of SchemaColumns is ignored
            ' as well.
            Return (New DataTable())
        End Get
    End Property
    '-----------------------------------------
    '   Schema columns
    '-----------------------------------------
    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            Return (New DataTable())
        End Get
    End Property
    '-----------------------------------------
    '  XMLfile
    '-----------------------------------------
    Public WriteOnly Property XMLfile() As String
        Set(ByVal Value As String)
            lXMLfile = Value
        End Set
    End Property
    '-----------------------------------------
    '  isOpen
    '-----------------------------------------
    Public ReadOnly Property isOpen() As Boolean
        Get
            isOpen = lOpen
        End Get
    End Property
    '-----------------------------------------
    '  ConnectionTimeout
    '-----------------------------------------
    Public WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal Value As Integer)
            dbConnectTimeout = Value
        End Set
    End Property
    '-----------------------------------------
    '  QueryTimeout
    '-----------------------------------------
    Public WriteOnly Property QueryTimeout() As Integer
        Set(ByVal Value As Integer)
            dbQueryTimeout = Value
        End Set
    End Property
    '-----------------------------------------
    '  Begin Transaction
    '-----------------------------------------
    Public Sub BeginTransaction()
        ' Start transaction
        Try
            ' The transaction methods only set or clear lTreeInfo's sibling flag lTransaction;
            ' nothing is buffered, since this class only reads the file, and Open clears the flag
            ' too.
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
        End Try
    End Sub
    '-----------------------------------------
    '  Commit Transaction
    '-----------------------------------------
    Public Sub CommitTransaction()
        lTransaction = False
    End Sub
    '-----------------------------------------
    '  Rollback Transaction
    '-----------------------------------------
    Public Sub RollbackTransaction()
        lTransaction = False
    End Sub
    '-----------------------------------------
    '  open a xml file
    '-----------------------------------------
    Public Function Open(Optional ByVal bSilent As Boolean = False) As Boolean
        '
        Dim lStartTime As DateTime
        '
        ' *********************
        ' Open PROCEDURE
        ' *********************
        '
        Try
            ' Init
            lTransaction = False
            ' Record start time
            lLastTimeDuration = 0
            ' Open loads the whole file at once, from the path set through XMLfile beforehand. The
            ' timing covers the load and the namespace registration.
            lStartTime = Now
            '
            ' Open xml file
            xDOC = New XPathDocument(lXMLfile)
            ' Init navigator
            xNAV = xDOC.CreateNavigator
            ' Init namespace manager
            xMAN = New XmlNamespaceManager(xNAV.NameTable)
            ' Add default namespaces
            For Each nsp As XPathNavigator In xNAV.Select("//namespace::*[not(. = ../../namespace::*)]", xMAN)
                ' The XPath keeps each namespace node whose URI is not also in scope on the owning
                ' element's parent, that is, the declarations an element introduces rather than
                ' the copies it inherits. A declaration with an empty prefix, the default
                ' namespace, is registered as ns, because XPath 1.0 cannot match unprefixed names
                ' in a default namespace. A file whose default namespace is urn:a therefore needs
                ' //ns:item to find its item elements.
                If nsp.LocalName = "" Then
                    xMAN.AddNamespace("ns", nsp.Value)
                    ' Logging reads the AutoLog setting from the first row of gSettingsRuntime.
                    ' Passing bSilent as True skips both messages.
                    If bSilent = False Then LogMessage(" • added default namespace ns:" & nsp.Value, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Else
                    xMAN.AddNamespace(nsp.LocalName, nsp.Value)
                    If bSilent = False Then LogMessage(" • added namespace " & nsp.LocalName & ":" & nsp.Value, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End If
            Next
            '
            ' Record stop time
            Dim lelapsed As TimeSpan = Now.Subtract(lStartTime)
            lLastTimeDuration = CInt(lelapsed.TotalMilliseconds)
        Catch ex As Exception
            '
            ' ------------------------
            ' Manage errors
            '
            lErrorMessage = "[Open] " & ex.Message
            ' Clearing lXMLfile means a retry needs XMLfile set again; lOpen is not touched here.
            lXMLfile = ""
            Return (False)
            '
            ' ------------------------
            ' Exit PROCEDURE
            '
        End Try
        '
        ' Finalize
        lOpen = True
        Return (True)
        '
        ' *********************
        ' End PROCEDURE
        ' *********************
        '
    End Function
    '-----------------------------------------
    '  close the XML connection
    '-----------------------------------------
    Public Sub Close()
        '
        ' *********************
        ' Close PROCEDURE
        ' *********************
        '
        Try
            ' Close dataset
            dbDataset.Dispose()
            ' Close namespace manager
            xMAN = Nothing
            ' close iterator
            xITT = Nothing
            ' close navigator
            xNAV = Nothing
            ' close XML file
            xDOC = Nothing
        Catch ex As Exception
        Finally
            ' Close disposes the DataSet and drops every XPath object, so Query fails until Open
            ' runs again.
            lOpen = False
        End Try
        '
        ' *********************
        ' End PROCEDURE
        ' *********************
        '
    End Sub
    '-----------------------------------------
    '  XML query to dataset
    '-----------------------------------------
    Public Function Query(ByVal sqlQuery As String) As Boolean
        '
        ' *********************
        ' Query PROCEDURE
        ' *********************
        '
        Try
            ' Horizontal output handler
            If Regex.IsMatch(sqlQuery, "^(?i:horizontaloutput)=(.+)") = True Then
                ' A statement of the form horizontaloutput=value, with the keyword in any case,
                ' switches the layout instead of running XPath. The replace keeps only the
                ' captured value, lowercased: HorizontalOutput=TRUE gives true and sets True,
                ' while 0, false or any other text sets False. It returns True without touching
                ' the DataSet, the counts or the timing.
                Dim lReplacedValue As String = Regex.Replace(sqlQuery, "^(?i:horizontaloutput)=(.+)", "$1").ToLower
                If lReplacedValue = "1" OrElse lReplacedValue = "true" Then
                    lHorizontal = True
                ElseIf lReplacedValue = "0" OrElse lReplacedValue = "false" Then
                    lHorizontal = False
                Else
                    lHorizontal = False
                End If
                ' The chosen mode is always logged, whatever the source value was.
                LogMessage(" • HorizontalOutput=" & lHorizontal.ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Return True
            End If
            ' Init
            ' Record start time
            lLastTimeDuration = 0
            Dim lStartTime As DateTime = Now
            ' Flags and counters are reset before the XPath runs, so an invalid expression leaves
            ' AffectedRecords and LastDuration at 0.
            lIsNonquery = False
            lAffectedRecords = 0
            ' 1-based position of the current match. It becomes the first segment of every
            ' TreeInfo path written for that match.
            Dim l As Int32 = 1
            ' Execute query
            xITT = xNAV.Select(sqlQuery, xMAN)
            ' Prepare dataset
            dbDataset = New DataSet
            ' In horizontal mode the table starts with no columns; they are added as names are
            ' met.
            Dim dTable As New DataTable("xml")
            ' Prepare dataview headders
            If lHorizontal = False Then
                dTable.Columns.Add(New DataColumn("Type"))
                dTable.Columns.Add(New DataColumn("TreeInfo"))
                dTable.Columns.Add(New DataColumn("Name"))
                dTable.Columns.Add(New DataColumn("Value"))
                dTable.Columns.Add(New DataColumn("LocalName"))
                dTable.Columns.Add(New DataColumn("Prefix"))
                dTable.Columns.Add(New DataColumn("InnerXML"))
                dTable.Columns.Add(New DataColumn("OuterXML"))
                dTable.Columns.Add(New DataColumn("BaseURI"))
                dTable.Columns.Add(New DataColumn("NamespaceURI"))
            End If
            ' Loop throw result set
            While xITT.MoveNext()
                ' Set TreeInfo
                lTreeInfo = l.ToString
                ' In horizontal mode this single row collects the match, all its attributes and
                ' all its named descendants before it is added.
                Dim dRow As DataRow = dTable.NewRow
                If lHorizontal = False Then
                    ' Get row data
                    dRow("Type") = "node"
                    dRow("TreeInfo") = lTreeInfo
                    ' Value is the XPath string value, so for an element it is the text of all its
                    ' descendants joined together.
                    dRow("Value") = xITT.Current.Value
                    dRow("Name") = xITT.Current.Name
                    dRow("LocalName") = xITT.Current.LocalName
                    dRow("Prefix") = xITT.Current.Prefix
                    dRow("InnerXML") = xITT.Current.InnerXml
                    dRow("OuterXML") = xITT.Current.OuterXml
                    dRow("BaseURI") = xITT.Current.BaseURI
                    dRow("NamespaceURI") = xITT.Current.NamespaceURI
                Else
                    ' if not present add dColumn to table
                    If dTable.Columns.IndexOf("i_" & xITT.Current.Name) < 0 Then
                        ' Columns are created on first sight, so rows from earlier matches hold
                        ' DBNull in them. When the same name occurs twice within one match, the
                        ' later value overwrites the earlier.
                        dTable.Columns.Add(New DataColumn("i_" & xITT.Current.Name))
                    End If
                    ' add value
                    dRow("i_" & xITT.Current.Name) = xITT.Current.Value
                End If
                ' In vertical mode the node's row is added at once, so its attribute and child
                ' rows follow it in order. In horizontal mode the row waits until attributes and
                ' children have filled it.
                If lHorizontal = False Then dTable.Rows.Add(dRow)
                ' get Attributes
                If xITT.Current.HasAttributes = True AndAlso getAttributes(xITT, dTable, dRow) = False Then
                    Return (False)
                End If
                ' if has children them get them
                If xITT.Current.HasChildren = True AndAlso getChildren(xITT, dTable, lTreeInfo, dRow) = False Then
                    Return (False)
                End If
                ' add horizontal row
                If lHorizontal = True Then dTable.Rows.Add(dRow)
                ' next row number
                l += 1
            End While
            '
            ' Get the columns metadata
            dbDataset.Tables.Add(dTable)
            '
            ' Get records
            lAffectedRecords = dTable.Rows.Count
            ' The count is of table rows, not matches. Example: vertically, one matched element
            ' with two attributes and one element child holding text gives 4 rows (the node, two
            ' attributes and the child, with the text node skipped). Horizontally the same match
            ' gives 1.
            If lAffectedRecords < 0 Then lAffectedRecords = 0
            '
            ' Record stop time
            Dim lelapsed As TimeSpan = Now.Subtract(lStartTime)
            ' Milliseconds come from the total elapsed time. Example: 2.25 s gives 2250.
            lLastTimeDuration = CInt(lelapsed.TotalMilliseconds)
            '
        Catch ex As Exception
            '
            ' ------------------------
            ' Manage errors
            '
            lErrorMessage = "[Query] " & ex.Message
            ' Any failure, such as an invalid XPath or a call before Open, returns False with the
            ' message prefixed [Query]. The DataSet may then hold no table, because the table is
            ' added only after the loop.
            Return (False)
            '
            ' ------------------------
            ' Exit PROCEDURE
            '
        End Try
        '
        ' Return to caller
        Return (True)
        '
        ' *********************
        ' End PROCEDURE
        ' *********************
        '
    End Function
    '-----------------------------------------
    '  XMLoutput
    '-----------------------------------------
    Public Function XMLoutput(ByVal myXMLfile As String) As Boolean
        '
        ' *********************
        ' Query PROCEDURE
        ' *********************
        '
        lErrorMessage = "XMLoutput function not supported by driver!"
        '
        Return (False)
        '
        ' *********************
        ' End PROCEDURE
        ' *********************
        '
    End Function
    '-----------------------------------------
    '  get node children
    '-----------------------------------------
    Private Function getChildren(ByRef myItt As XPathNodeIterator, ByRef lDataTable As DataTable, ByVal strTreeInfo As String, ByRef lRow As DataRow) As Boolean
        '
        ' *********************
        ' Query PROCEDURE
        ' *********************
        '
        Try
            ' Walks every child of the iterator's current node depth first. In vertical mode it
            ' writes rows into the caller's table, and in horizontal mode it writes values into
            ' the caller's single row, recursing into each child that has children. It returns
            ' False as soon as any nested step fails, leaving that step's message in ErrorMessage.
            Dim lChildren As XPathNodeIterator = myItt.Current.SelectChildren(XPathNodeType.All)
            ' TreeInfo extends the parent path with the 1-based child position, so the third child
            ' of the first child of match 2 is 2:1:3. Text and other unnamed children also use up
            ' a position, so the numbers can skip.
            Dim lChildRow As Int32 = 1
            While lChildren.MoveNext
                ' Set TreeInfo
                lTreeInfo = strTreeInfo & ":" & lChildRow.ToString
                ' get Attributes
                If lHorizontal = True AndAlso lChildren.Current.HasAttributes = True AndAlso getAttributes(lChildren, lDataTable, lRow) = False Then
                    Return (False)
                End If
                ' skip empty nodes
                If lChildren.Current.Name <> "" Then
                    ' Children with an empty Name, such as text nodes, get no row or column; their
                    ' text already appears in the parent's Value.
                    If lHorizontal = True Then
                        ' Get row data
                        ' if not present add dColumn to table
                        If lDataTable.Columns.IndexOf("i_" & lChildren.Current.Name) < 0 Then
                            lDataTable.Columns.Add(New DataColumn("i_" & lChildren.Current.Name))
                        End If
                        ' add value
                        lRow("i_" & lChildren.Current.Name) = lChildren.Current.Value
                    Else
                        Dim dRow As DataRow = lDataTable.NewRow
                        ' Get row data
                        dRow("Type") = "node"
                        dRow("TreeInfo") = lTreeInfo
                        dRow("Value") = lChildren.Current.Value
                        dRow("Name") = lChildren.Current.Name
                        dRow("LocalName") = lChildren.Current.LocalName
                        dRow("Prefix") = lChildren.Current.Prefix
                        dRow("InnerXML") = lChildren.Current.InnerXml
                        dRow("OuterXML") = lChildren.Current.OuterXml
                        dRow("BaseURI") = lChildren.Current.BaseURI
                        dRow("NamespaceURI") = lChildren.Current.NamespaceURI
                        ' Vertical order is the node row, then its attribute rows, then its
                        ' descendants. Attributes have to be read before the recursion below,
                        ' because that call overwrites lTreeInfo.
                        lDataTable.Rows.Add(dRow)
                    End If
                End If
                ' in vertical mode the attribute rows follow the node row
                If lHorizontal = False AndAlso lChildren.Current.HasAttributes = True AndAlso getAttributes(lChildren, lDataTable, lRow) = False Then
                    Return (False)
                End If
                ' if it has children then get it too
                If lChildren.Current.HasChildren = True AndAlso getChildren(lChildren, lDataTable, lTreeInfo, lRow) = False Then
                    Return (False)
                End If
                ' Counts every child, named or not, which is why TreeInfo positions can skip.
                lChildRow += 1
            End While
            '
        Catch ex As Exception
            '
            ' ------------------------
            ' Manage errors
            '
            lErrorMessage = "[getChildren] " & ex.Message
            ' Outer levels just pass the False back without catching anything, so ErrorMessage
            ' keeps the innermost message, prefixed [getChildren] or [getAttributes].
            Return (False)
            '
            ' ------------------------
            ' Exit PROCEDURE
            '
        End Try
        '
        ' Return to caller
        Return (True)
        '
        ' *********************
        ' End PROCEDURE
        ' *********************
        '
    End Function
    '-----------------------------------------
    '  get attributes of current node
    '-----------------------------------------
    Private Function getAttributes(ByRef myItt As XPathNodeIterator, ByRef lDataTable As DataTable, ByRef lRow As DataRow) As Boolean
        '
        ' *********************
        ' Query PROCEDURE
        ' *********************
        '
        Try
            ' we need another itterator
            Dim attItt As XPathNodeIterator = myItt.Clone
            ' The clone has its own position, so walking the attributes does not move the caller's
            ' iterator, which is still used afterwards for HasChildren and getChildren. Namespace
            ' declarations are not returned by the navigator as attributes.
            If attItt.Current.MoveToFirstAttribute() = True Then
                Dim i As Boolean = True
                Do While i = True
                    If lHorizontal = True Then
                        ' Get row data
                        ' if not present add dColumn to table
                        If lDataTable.Columns.IndexOf("a_" & attItt.Current.Name) < 0 Then
                            lDataTable.Columns.Add(New DataColumn("a_" & attItt.Current.Name))
                        End If
                        ' add value
                        lRow("a_" & attItt.Current.Name) = attItt.Current.Value
                    Else
                        Dim dRow As DataRow = lDataTable.NewRow
                        ' Get row data
                        dRow("Type") = "attribute"
                        ' Attribute rows take the current lTreeInfo, which is the position of the
                        ' element that owns them.
                        dRow("TreeInfo") = lTreeInfo
                        dRow("Value") = attItt.Current.Value
                        dRow("Name") = attItt.Current.Name
                        dRow("LocalName") = attItt.Current.LocalName
                        dRow("Prefix") = attItt.Current.Prefix
                        dRow("InnerXML") = attItt.Current.InnerXml
                        dRow("OuterXML") = attItt.Current.OuterXml
                        dRow("BaseURI") = attItt.Current.BaseURI
                        dRow("NamespaceURI") = attItt.Current.NamespaceURI
                        lDataTable.Rows.Add(dRow)
                    End If
                    ' MoveToNextAttribute returns False after the last attribute, and that ends
                    ' the loop.
                    i = attItt.Current.MoveToNextAttribute
                Loop
            End If
            '
        Catch ex As Exception
            '
            ' ------------------------
            ' Manage errors
            '
            lErrorMessage = "[getAttributes] " & ex.Message
            Return (False)
            '
            ' ------------------------
            ' Exit PROCEDURE
            '
        End Try
        '
        ' Return to caller
        Return (True)
        '
        ' *********************
        ' End PROCEDURE
        ' *********************
        '
    End Function
    '-----------------------------------------
    '  read Dataset
    '-----------------------------------------
    Public Function ReadDataset() As DataSet
        ' Returns the DataSet of the last XPath query, whose only table is xml after a successful
        ' run.
        ReadDataset = dbDataset
    End Function
    '-----------------------------------------
    '  RunStoredProcedure
    '-----------------------------------------
    Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
        '
        ' Not supported!
        '
        lErrorMessage = "The XML-driver doesn's support running Stored Procedures!"
        ' Always returns False with this message; the parameters are not read.
        Return False
        '
    End Function
    '-----------------------------------------
End Class
