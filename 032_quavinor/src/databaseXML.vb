' Presents an XML file through the same driver interface as the database classes, with XPath
' expressions taking the place of SQL. Open loads the file named through XMLfile into an
' XPathDocument and registers the namespaces declared in it, so Query can use their prefixes, with
' the default namespace under the prefix "ns". Query runs the expression and flattens each
' selected node, its attributes and all its descendants into one DataTable through the recursive
' getChildren and getAttributes, which share the lTreeInfo and lHorizontal fields. In vertical
' mode every node and attribute becomes its own row with fixed columns; in horizontal mode each
' selected node becomes one row whose columns are added as new names appear. Transactions,
' timeouts, schemas, XMLoutput and stored procedures are accepted but do nothing beyond setting
' flags or an error message.
Imports System.Xml

<System.Runtime.InteropServices.ComVisible(False)> _
Class DatabaseXML
    'Inherits System.ComponentModel.Component

    Private xDOC As XPath.XPathDocument
    ''' <summary>
    ''' Navigator over the loaded document; every Query selects from it, so Open must have succeeded
    ''' first.
    ''' </summary>
    Private xNAV As XPath.XPathNavigator
    ''' <summary>
    ''' Iterator over the current query's nodes, passed to getChildren and getAttributes for the
    ''' node in hand.
    ''' </summary>
    Private xITT As XPath.XPathNodeIterator
    Private xMAN As XmlNamespaceManager
    ''' <summary>
    ''' Position path of the node being written, e.g. "2:1:3" for the third child of the first child
    ''' of the second selected node. Query and getChildren set it before recursing, and
    ''' getAttributes reads it for the TreeInfo of attribute rows.
    ''' </summary>
    Private lTreeInfo As String = ""
    Private lXMLfile As String = ""
    ''' <summary>
    ''' Created up front so Close can dispose it even before any Query.
    ''' </summary>
    Private dbDataset As New DataSet
    Private lOpen As Boolean = False
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    Private lLastTimeDuration As Integer
    Private lTransaction As Boolean = False
    ''' <summary>
    ''' Chooses the table layout; set either by HorizontalOutput or by a "horizontaloutput=" query.
    ''' </summary>
    Private lHorizontal As Boolean = False
    WriteOnly Property HorizontalOutput() As Boolean
        Set(ByVal value As Boolean)
            lHorizontal = value
        End Set
    End Property

#Region "Public Properties"
    ReadOnly Property LastDuration() As Integer
        Get
            LastDuration = lLastTimeDuration
        End Get
    End Property

    ReadOnly Property isNonQuery() As Boolean
        Get
            isNonQuery = lIsNonquery
        End Get
    End Property

    ReadOnly Property AffectedRecords() As Integer
        Get
            AffectedRecords = lAffectedRecords
        End Get
    End Property

    Property ErrorMessage() As String
        Get
            Return lErrorMessage
        End Get
        Set(value As String)
            lErrorMessage = value
        End Set
    End Property

    ReadOnly Property SchemaTables() As DataTable
        Get
            Return New DataTable
        End Get
    End Property

    ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            Return New DataTable
        End Get
    End Property

    WriteOnly Property XMLfile() As String
        Set(value As String)
            lXMLfile = value
        End Set
    End Property

    ''' <summary>
    ''' Only reports the flag set by Open and cleared by Close.
    ''' </summary>
    ReadOnly Property isOpen() As Boolean
        Get
            Return lOpen
        End Get
    End Property

    WriteOnly Property ConnectionTimeout() As Integer
        Set(value As Integer)
            'not needed
        End Set
    End Property

    WriteOnly Property QueryTimeout() As Integer
        Set(value As Integer)
            'not needed
        End Set
    End Property
#End Region

    Public Sub BeginTransaction()
        'this sub will initiate a new transaction
        Try
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
        End Try
    End Sub
    ''' <summary>
    ''' Nothing is ever written to the file, so commit and rollback only clear the flag.
    ''' </summary>
    Public Sub CommitTransaction()
        'this sub will commit the current transaction

        lTransaction = False
    End Sub

    Public Sub RollbackTransaction()
        'this sub will rollback the current transaction
        lTransaction = False
    End Sub

    ''' <summary>
    ''' When lOpen is already True the file is not reloaded, so pointing XMLfile at another file
    ''' needs Close first.
    ''' </summary>
    Public Function Open() As Boolean
        Dim tNow As DateTime
        Try
            If lOpen = False Then
                lTransaction = False
                lLastTimeDuration = 0
                tNow = Now

                xDOC = New XPath.XPathDocument(lXMLfile)
                xNAV = xDOC.CreateNavigator

                'get namespaces
                xMAN = New XmlNamespaceManager(xNAV.NameTable)
                Dim tDuration As TimeSpan
                ' Picks the namespace nodes on each element whose value is not also a namespace of
                ' the element's parent, which are those declared on that element rather than
                ' inherited.
                For Each tNav As XPath.XPathNavigator In xNAV.Select("//namespace::*[not(. = ../../namespace::*)]", xMAN)
                    If tNav.LocalName = "" Then
                        xMAN.AddNamespace("ns", tNav.Value)
                        LogMessage(" • added default namespace " & tNav.Value, LogMessageEnum.eNormal, dbAutoLog)
                    Else
                        xMAN.AddNamespace(tNav.LocalName, tNav.Value)
                        LogMessage(" • added namespace [" & tNav.LocalName & "] " & tNav.Value, LogMessageEnum.eNormal, dbAutoLog)
                    End If
                Next

                'set duration
                tDuration = Now.Subtract(tNow)
                lLastTimeDuration = CInt(tDuration.TotalMilliseconds)
            End If
        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message 'return error
            ' Clearing the file name on failure means a retry must set XMLfile again.
            lXMLfile = ""
            Return False
        End Try
        'successfull connection
        lOpen = True
        Return True
    End Function

    ''' <summary>
    ''' Close drops the document, so any Query before the next Open fails on the missing navigator
    ''' and returns False.
    ''' </summary>
    Public Sub Close()
        Try
            dbDataset.Dispose()
            xMAN = Nothing
            xITT = Nothing
            xNAV = Nothing
            xDOC = Nothing
            lOpen = False
        Catch ex As Exception
            'ignore errors
        End Try
    End Sub

    Public Function Query(ByVal sqlQuery As String) As Boolean
        Dim tNow As DateTime
        Dim tDuration As TimeSpan

        Try
            'check query for input and output formatting
            If System.Text.RegularExpressions.Regex.IsMatch(sqlQuery, "^(?i:horizontaloutput)=(.+)") = True Then
                Select Case System.Text.RegularExpressions.Regex.Replace(sqlQuery, "^(?i:horizontaloutput)=(.+)", "$1").ToLower
                    Case "1", "true"
                        lHorizontal = True
                    Case "0", "false"
                        lHorizontal = False
                    Case Else
                        lHorizontal = False
                End Select

                LogMessage(" • HorizontalOutput=" & lHorizontal.ToString, LogMessageEnum.eNormal, dbAutoLog)

                'done here
                Return True
            End If

            lLastTimeDuration = 0
            tNow = Now

            lIsNonquery = False
            lAffectedRecords = 0

            Dim myRowIdx As Integer = 1
            ' The expression must evaluate to a node set; any other result makes Select throw and
            ' Query return False.
            xITT = xNAV.Select(sqlQuery, xMAN)
            dbDataset = New DataSet(gInfo.ProductNameShort & "_DataSet")

            ' The vertical layout has fixed columns, while the horizontal table starts empty and
            ' gains columns as nodes and attributes are met.
            Dim dbTable As New DataTable
            Dim myRow As DataRow

            If lHorizontal = False Then
                dbTable.Columns.Add(New DataColumn("Type"))
                dbTable.Columns.Add(New DataColumn("TreeInfo"))
                dbTable.Columns.Add(New DataColumn("Name"))
                dbTable.Columns.Add(New DataColumn("Value"))
                dbTable.Columns.Add(New DataColumn("LocalName"))
                dbTable.Columns.Add(New DataColumn("Prefix"))
                dbTable.Columns.Add(New DataColumn("InnerXML"))
                dbTable.Columns.Add(New DataColumn("OuterXML"))
                dbTable.Columns.Add(New DataColumn("BaseURI"))
                dbTable.Columns.Add(New DataColumn("NamespaceURI"))
            End If

            ' myRowIdx numbers the selected nodes from 1 and becomes the first part of each
            ' TreeInfo path.
            While xITT.MoveNext
                lTreeInfo = myRowIdx.ToString

                myRow = dbTable.NewRow

                If lHorizontal = False Then
                    myRow("Type") = "node"
                    myRow("TreeInfo") = lTreeInfo
                    myRow("Value") = xITT.Current.Value
                    myRow("Name") = xITT.Current.Name
                    myRow("LocalName") = xITT.Current.LocalName
                    myRow("Prefix") = xITT.Current.Prefix
                    myRow("InnerXML") = xITT.Current.InnerXml
                    myRow("OuterXML") = xITT.Current.OuterXml
                    myRow("BaseURI") = xITT.Current.BaseURI
                    myRow("NamespaceURI") = xITT.Current.NamespaceURI
                Else
                    ' A selected node named price, for example, fills column i_price, which is
                    ' created the first time that name appears.
                    If dbTable.Columns.IndexOf("i_" & xITT.Current.LocalName) < 0 Then dbTable.Columns.Add(New DataColumn("i_" & xITT.Current.LocalName))
                    myRow("i_" & xITT.Current.LocalName) = xITT.Current.Value
                End If

                ' In vertical mode the node's row is added before its attribute and child rows so
                ' it precedes them; in horizontal mode the row is added at the end, after
                ' attributes and children have filled its columns.
                If lHorizontal = False Then dbTable.Rows.Add(myRow)

                'also search attributes
                If xITT.Current.HasAttributes = True Then
                    ' Returning False here skips adding the table to the new DataSet, so
                    ' ReadDataset stays empty; the helper has already set ErrorMessage.
                    If getAttributes(xITT, dbTable, myRow) = False Then
                        Return False
                    End If
                End If

                'if nodes has children, run recursive function to lookup children
                If xITT.Current.HasChildren = True Then
                    If getChildren(xITT, dbTable, lTreeInfo, myRow) = False Then
                        Return False
                    End If
                End If

                If lHorizontal = True Then dbTable.Rows.Add(myRow)
                myRowIdx += 1
            End While

            dbDataset.Tables.Add(dbTable)
            ' Vertical mode counts node and attribute rows together, while horizontal mode counts
            ' one row per selected node.
            lAffectedRecords = dbTable.Rows.Count
            If lAffectedRecords < 0 Then lAffectedRecords = 0

            'set duration
            tDuration = Now.Subtract(tNow)
            lLastTimeDuration = CInt(tDuration.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message 'return error
            Return False
        Finally
            gLastAffectedRecordsCount = lAffectedRecords
        End Try

        Return True
    End Function

    Public Function XMLoutput(ByVal strXMLfile As String, ByVal bFormat As Boolean) As Boolean
        'NOT SUPPORTED
        lErrorMessage = "XMLoutput function not supported by driver!"
        Return False
    End Function

    ''' <summary>
    ''' lRow is the row of the selected node at the top of the recursion; horizontal mode writes
    ''' every descendant value into it, while vertical mode adds new rows instead.
    ''' </summary>
    Private Function getChildren(ByRef myItt As Xml.XPath.XPathNodeIterator, ByRef lDataTable As DataTable, ByVal strTreeInfo As String, ByRef lRow As DataRow) As Boolean
        Try
            Dim myChildItt As Xml.XPath.XPathNodeIterator
            ' All node types are included, so text and comment nodes take a position number too.
            ' In <a>hi<b/></a> the text is child 1 and b is child 2, giving b the path "1:2".
            myChildItt = myItt.Current.SelectChildren(Xml.XPath.XPathNodeType.All)

            Dim myRowIdx As Integer = 1
            While myChildItt.MoveNext
                lTreeInfo = strTreeInfo & ":" & myRowIdx.ToString

                'also search attributes
                If lHorizontal = True AndAlso myChildItt.Current.HasAttributes = True Then
                    If getAttributes(myChildItt, lDataTable, lRow) = False Then
                        Return False
                    End If
                End If

                ' Nodes without a name, such as text, add no row of their own, though their value
                ' already appears in the parent's Value.
                If myChildItt.Current.Name <> "" Then

                    Dim myRow As DataRow

                    If lHorizontal = True Then
                        Dim myColname As String = ""
                        Dim myTreeInfo As String()

                        ' The column prefix drops the first path part, the selected-node index,
                        ' and joins the rest without separators. For parent path "3:2" and a child
                        ' named x, myColname is "2" and the column is i_2_x; at the first level
                        ' the path "3" gives i__x. Dropping the index lets every selected node
                        ' fill the same columns.
                        myTreeInfo = Split(strTreeInfo, ":", -1, CompareMethod.Text)

                        'convert back to original number:
                        For myIdx As Integer = 1 To myTreeInfo.Length - 1
                            myColname &= myTreeInfo(myIdx)
                        Next
                        If lDataTable.Columns.IndexOf("i_" & myColname & "_" & myChildItt.Current.Name) < 0 Then lDataTable.Columns.Add(New DataColumn("i_" & myColname & "_" & myChildItt.Current.Name))
                        lRow("i_" & myColname & "_" & myChildItt.Current.Name) = myChildItt.Current.Value
                    Else
                        myRow = lDataTable.NewRow
                        myRow("Type") = "node"
                        myRow("TreeInfo") = lTreeInfo
                        myRow("Value") = myChildItt.Current.Value
                        myRow("Name") = myChildItt.Current.Name
                        myRow("LocalName") = myChildItt.Current.LocalName
                        myRow("Prefix") = myChildItt.Current.Prefix
                        myRow("InnerXML") = myChildItt.Current.InnerXml
                        myRow("OuterXML") = myChildItt.Current.OuterXml
                        myRow("BaseURI") = myChildItt.Current.BaseURI
                        myRow("NamespaceURI") = myChildItt.Current.NamespaceURI

                        lDataTable.Rows.Add(myRow)
                    End If

                End If

                ' In vertical mode a child's attribute rows follow its own node row.
                If lHorizontal = False AndAlso myChildItt.Current.HasAttributes = True Then
                    If getAttributes(myChildItt, lDataTable, lRow) = False Then
                        Return False
                    End If
                End If

                'if nodes has children, run recursive function to lookup children
                If myChildItt.Current.HasChildren = True Then
                    ' The child's own path is passed down as the parent path of its children.
                    If getChildren(myChildItt, lDataTable, lTreeInfo, lRow) = False Then
                        Return False
                    End If
                End If

                myRowIdx += 1
            End While

            Return True
        Catch ex As Exception
            lErrorMessage = "[getChildren] " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works on a clone of the iterator and walks the clone's current navigator through the
    ''' attributes, while the caller goes on using its own iterator afterwards. Returns False with
    ''' ErrorMessage set if anything throws.
    ''' </summary>
    Private Function getAttributes(ByRef myItt As Xml.XPath.XPathNodeIterator, ByRef lDataTable As DataTable, ByRef lRow As DataRow) As Boolean
        'read parent attributes

        Try
            Dim myChildItt As XPath.XPathNodeIterator

            myChildItt = myItt.Clone()
            Dim myOK As Boolean = myChildItt.Current.MoveToFirstAttribute()

            Do While myOK = True
                ' Horizontal mode puts each attribute in an a_ column of the shared row; vertical
                ' mode adds one attribute row per attribute.
                If lHorizontal = True Then
                    If lDataTable.Columns.IndexOf("a_" & myChildItt.Current.Name) < 0 Then lDataTable.Columns.Add(New DataColumn("a_" & myChildItt.Current.Name))
                    lRow("a_" & myChildItt.Current.Name) = myChildItt.Current.Value
                Else
                    Dim myRow As DataRow
                    myRow = lDataTable.NewRow
                    myRow("Type") = "attribute"
                    ' The attribute row takes the path of the node that owns it, as set by the
                    ' caller just before this call.
                    myRow("TreeInfo") = lTreeInfo
                    myRow("Value") = myChildItt.Current.Value
                    myRow("Name") = myChildItt.Current.Name
                    myRow("LocalName") = myChildItt.Current.LocalName
                    myRow("Prefix") = myChildItt.Current.Prefix
                    myRow("InnerXML") = myChildItt.Current.InnerXml
                    myRow("OuterXML") = myChildItt.Current.OuterXml
                    myRow("BaseURI") = myChildItt.Current.BaseURI
                    myRow("NamespaceURI") = myChildItt.Current.NamespaceURI

                    lDataTable.Rows.Add(myRow)
                End If

                myOK = myChildItt.Current.MoveToNextAttribute
            Loop

            Return True
        Catch ex As Exception
            lErrorMessage = "[getAttributes] " & ex.Message
            Return False
        End Try
    End Function

    Public Property ReadDataset() As DataSet
        Get
            Return dbDataset
        End Get
        Set(value As DataSet)
            dbDataset = value
        End Set
    End Property

    Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
        lErrorMessage = "The XML-driver doesn's support running Stored Procedures!"
        Return False
    End Function
End Class
