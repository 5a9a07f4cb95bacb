' Exposes an XML file through the same member set as the MySQL driver, with XPath expressions in
' place of SQL. Open parses the file and registers its namespace prefixes. Query evaluates an
' expression and flattens the matched nodes, their attributes and all their descendants into one
' DataTable named "Query", which ReadDataset returns. lHorizontal picks one of two layouts: one
' row per node or attribute with its tree position, or one row per matched node with a column per
' descendant and attribute. getChildren and getAttributes recurse through the tree, sharing
' lTreeInfo and lHorizontal with Query.
Imports System.Xml
Imports System.Xml.XPath

<System.Runtime.InteropServices.ComVisible(False)> _
Friend Class DatabaseXML
    ''' <summary>
    ''' Built by Open; the navigator and namespace manager made from it are used by every Query.
    ''' </summary>
    Private xDOC As XPath.XPathDocument
    Private xNAV As XPath.XPathNavigator
    Private xITT As XPathNodeIterator
    Private xMAN As XmlNamespaceManager
    ''' <summary>
    ''' Position path of the node being written, such as "1:2:3"; Query, getChildren and
    ''' getAttributes all read and overwrite it as the walk proceeds.
    ''' </summary>
    Private lTreeInfo As String = ""
    Private dbConnectTimeout As Integer = 30
    Private dbQueryTimeout As Integer = 300
    Private lXMLfile As String = ""
    Private dbDataset As New DataSet
    Private lOpen As Boolean = False
    Private lErrorMessage As String = ""
    Private lAffectedRecords As Integer = 0
    Private lIsNonquery As Boolean
    Private lLastTimeDuration As Integer
    Private lTransaction As Boolean = False
    ''' <summary>
    ''' Selects the layout Query builds; it can be set here or by a HorizontalOutput= pseudo-query.
    ''' </summary>
    Private lHorizontal As Boolean = False
    Public WriteOnly Property HorizontalOutput() As Boolean
        Set(ByVal Value As Boolean)
            lHorizontal = Value
        End Set
    End Property
    Public ReadOnly Property LastDuration() As Integer
        Get
            Return lLastTimeDuration
        End Get
    End Property
    Public ReadOnly Property isNonQuery() As Boolean
        Get
            Return lIsNonquery
        End Get
    End Property
    Public ReadOnly Property AffectedRecords() As Integer
        Get
            Return lAffectedRecords
        End Get
    End Property
    Public Property ErrorMessage() As String
        Get
            Return lErrorMessage
        End Get
        Set(ByVal Value As String)
            lErrorMessage = Value
        End Set
    End Property

    ''' <summary>
    ''' No schema is available for a file, so both schema properties return an empty table named
    ''' "empty".
    ''' </summary>
    Public ReadOnly Property SchemaTables() As DataTable
        Get
            Return New DataTable("empty")
        End Get
    End Property
    Public ReadOnly Property SchemaColumns(Optional ByVal tableName As String = "") As DataTable
        Get
            Return New DataTable("empty")
        End Get
    End Property
    Public WriteOnly Property XMLfile() As String
        Set(ByVal Value As String)
            lXMLfile = Value
        End Set
    End Property
    Public ReadOnly Property isOpen() As Boolean
        Get
            Return lOpen
        End Get
    End Property
    Public WriteOnly Property ConnectionTimeout() As Integer
        Set(ByVal Value As Integer)
            dbConnectTimeout = Value
        End Set
    End Property
    Public WriteOnly Property QueryTimeout() As Integer
        Set(ByVal Value As Integer)
            dbQueryTimeout = Value
        End Set
    End Property
    ''' <summary>
    ''' Transactions only toggle lTransaction; nothing is buffered, so commit and rollback both just
    ''' clear it.
    ''' </summary>
    Public Sub BeginTransaction()
        Try
            lTransaction = True
        Catch ex As Exception
            lErrorMessage = ex.Message
            lTransaction = False
        End Try
    End Sub
    Public Sub CommitTransaction()
        lTransaction = False
    End Sub
    Public Sub RollbackTransaction()
        lTransaction = False
    End Sub
    Public Function Open() As Boolean
        Try
            lTransaction = False
            lLastTimeDuration = 0
            Dim lTime As DateTime = Now
            ' The whole file is parsed into memory here; a missing file or malformed XML throws
            ' and Open returns False.
            xDOC = New XPath.XPathDocument(lXMLfile)
            xNAV = xDOC.CreateNavigator()
            xMAN = New Xml.XmlNamespaceManager(xNAV.NameTable)
            ' Selects namespace nodes whose URI is not already in scope on the element's parent,
            ' so each declaration is registered where it first appears. The default namespace has
            ' an empty prefix and is registered as "ns", because XPath 1.0 only matches namespaced
            ' names through a prefix; a query then writes ns:item.
            For Each lNode As XPathNavigator In xNAV.Select("//namespace::*[not(. = ../../namespace::*)]", xMAN)
                If lNode.LocalName = "" Then
                    xMAN.AddNamespace("ns", lNode.Value)
                Else
                    xMAN.AddNamespace(lNode.LocalName, lNode.Value)
                End If
            Next
            Dim lDuration As TimeSpan = Now.Subtract(lTime)
            lLastTimeDuration = CInt(lDuration.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = "[Open] " & ex.Message
            ' The path is cleared on failure, so XMLfile must be set again before the next Open.
            lXMLfile = ""
            Return False
        End Try
        lOpen = True
        Return True
    End Function
    Public Sub Close()
        ' On Error Resume Next keeps clearing the remaining fields even if Dispose throws.
        On Error Resume Next
        dbDataset.Dispose()
        xMAN = Nothing
        xITT = Nothing
        xNAV = Nothing
        xDOC = Nothing
        lOpen = False

    End Sub
    Public Function Query(ByVal sqlQuery As String) As Boolean
        Try
            'First do the checking for horizontal output switch
            If System.Text.RegularExpressions.Regex.IsMatch(sqlQuery, "^(?i:horizontaloutput)=(.+)") Then
                Dim lHor As String = System.Text.RegularExpressions.Regex.Replace(sqlQuery, "^(?i:horizontaloutput)=(.+)", "$1").ToLower
                Select Case lHor
                    Case "1", "true"
                        lHorizontal = True
                    Case "0", "false"
                        lHorizontal = False
                    Case Else
                        lHorizontal = False
                End Select
                LogMessage(" • HorizontalOutput=" & lHorizontal.ToString, LogMessageEnum.eNormal, gAutoLog)
                Return True
            End If
            lLastTimeDuration = 0
            Dim lTime As DateTime = Now
            lIsNonquery = False
            lAffectedRecords = 0
            ' Matched nodes are numbered from 1, and that number becomes the first part of every
            ' TreeInfo path.
            Dim lPos As Integer = 1
            ' Evaluated with the namespace manager built by Open, so Open must have succeeded; an
            ' invalid expression throws and Query returns False.
            xITT = xNAV.Select(sqlQuery, xMAN)
            ' The DataSet is replaced before the walk, so a failure part way through leaves
            ' ReadDataset with an empty DataSet.
            dbDataset = New DataSet
            Dim lDataTable As New DataTable("Query")
            ' The vertical layout has a fixed set of columns; the horizontal one starts with none
            ' and adds each column when a name is first met.
            If Not lHorizontal Then
                lDataTable.Columns.Add(New DataColumn("Type"))
                lDataTable.Columns.Add(New DataColumn("TreeInfo"))
                lDataTable.Columns.Add(New DataColumn("Name"))
                lDataTable.Columns.Add(New DataColumn("Value"))
                lDataTable.Columns.Add(New DataColumn("LocalName"))
                lDataTable.Columns.Add(New DataColumn("Prefix"))
                lDataTable.Columns.Add(New DataColumn("InnerXML"))
                lDataTable.Columns.Add(New DataColumn("OuterXML"))
                lDataTable.Columns.Add(New DataColumn("BaseURI"))
                lDataTable.Columns.Add(New DataColumn("NamespaceURI"))
            End If
            Do While xITT.MoveNext
                lTreeInfo = lPos.ToString
                Dim lRow As DataRow = lDataTable.NewRow
                If Not lHorizontal Then
                    lRow.Item("Type") = "node"
                    lRow.Item("TreeInfo") = lTreeInfo
                    lRow.Item("Value") = xITT.Current.Value
                    lRow.Item("Name") = xITT.Current.Name
                    lRow.Item("LocalName") = xITT.Current.LocalName
                    lRow.Item("Prefix") = xITT.Current.Prefix
                    lRow.Item("InnerXML") = xITT.Current.InnerXml
                    lRow.Item("OuterXML") = xITT.Current.OuterXml
                    lRow.Item("BaseURI") = xITT.Current.BaseURI
                    lRow.Item("NamespaceURI") = xITT.Current.NamespaceURI
                Else
                    ' Columns are created on first need, so rows filled before a column existed
                    ' hold DBNull in it.
                    If lDataTable.Columns.IndexOf("i_" & xITT.Current.LocalName) < 0 Then
                        lDataTable.Columns.Add(New DataColumn("i_" & xITT.Current.LocalName))
                    End If
                    lRow.Item("i_" & xITT.Current.LocalName) = xITT.Current.Value
                End If
                ' The vertical layout adds the node row before its attributes and descendants,
                ' which keeps rows in document order; the horizontal layout adds its row at the
                ' end of the loop, once all descendants have filled its columns.
                If Not lHorizontal Then lDataTable.Rows.Add(lRow)
                If xITT.Current.HasAttributes Then
                    ' Attributes of a matched node are read while lTreeInfo still holds its
                    ' position, before getChildren overwrites it.
                    If Not getAttributes(xITT, lDataTable, lRow) Then
                        Return False
                    End If
                End If
                If xITT.Current.HasChildren Then
                    If Not getChildren(xITT, lDataTable, lTreeInfo, lRow) Then
                        Return False
                    End If
                End If
                If lHorizontal Then lDataTable.Rows.Add(lRow)
                lPos += 1
            Loop
            dbDataset.Tables.Add(lDataTable)
            ' The vertical layout counts node and attribute rows, while the horizontal layout
            ' counts matched nodes.
            lAffectedRecords = lDataTable.Rows.Count
            If lAffectedRecords < 0 Then lAffectedRecords = 0
            Dim lDuration As TimeSpan = Now.Subtract(lTime)
            lLastTimeDuration = CInt(lDuration.TotalMilliseconds)
        Catch ex As Exception
            lErrorMessage = "[Query] " & ex.Message
            Return False
        End Try
        Return True
    End Function

    Public Function XMLoutput(ByVal myXMLfile As String) As Boolean
        lErrorMessage = "XMLoutput function not supported by driver!"
        Return False
    End Function

    ''' <summary>
    ''' Walks every child of the iterator's current node depth first. Each named child becomes a row
    ''' in the vertical layout or a column of lRow in the horizontal layout. Text and other unnamed
    ''' nodes add nothing but are still checked for children. A failure below returns False up
    ''' through every level, keeping the innermost message.
    ''' </summary>
    Private Function getChildren(ByRef myItt As XPathNodeIterator, ByRef lDataTable As DataTable, ByVal strTreeInfo As String, ByRef lRow As DataRow) As Boolean
        Try
            Dim myIttChild As XPathNodeIterator
            myIttChild = myItt.Current.SelectChildren(XPathNodeType.All)
            Dim intChild As Integer = 1
            Do While myIttChild.MoveNext
                ' Child paths append a 1-based index that unnamed children also take, so the
                ' second child of match 1 is "1:2" and its third child is "1:2:3".
                lTreeInfo = strTreeInfo & ":" & intChild.ToString
                ' In the horizontal layout a child's attributes go into a_ columns of the same
                ' row, so equal attribute names at different depths overwrite each other.
                If lHorizontal AndAlso myIttChild.Current.HasAttributes Then
                    If Not getAttributes(myIttChild, lDataTable, lRow) Then
                        Return False
                    End If
                End If
                If myIttChild.Current.Name <> "" Then
                    If lHorizontal Then
                        Dim lTreeName As String = ""
                        ' The column name drops the first path part, the match position, and joins
                        ' the rest with no separator, so all matched nodes share columns. A direct
                        ' child price of match 3 has strTreeInfo "3" and maps to i__price, while a
                        ' grandchild amount under child 2 has "3:2" and maps to i_2_amount.
                        Dim lTreeArray() As String = Split(strTreeInfo, ":", -1, CompareMethod.Text)
                        For t As Integer = 1 To lTreeArray.Length - 1
                            lTreeName = lTreeName & lTreeArray(t)
                        Next
                        If lDataTable.Columns.IndexOf("i_" & lTreeName & "_" & myIttChild.Current.Name) < 0 Then
                            lDataTable.Columns.Add(New DataColumn("i_" & lTreeName & "_" & myIttChild.Current.Name))
                        End If
                        ' Repeated child names at the same level map to one column, so the last
                        ' value written stays.
                        lRow.Item("i_" & lTreeName & "_" & myIttChild.Current.Name) = myIttChild.Current.Value
                    Else
                        Dim lRowNode As DataRow = lDataTable.NewRow
                        lRowNode.Item("Type") = "node"
                        lRowNode.Item("TreeInfo") = lTreeInfo
                        lRowNode.Item("Value") = myIttChild.Current.Value
                        lRowNode.Item("Name") = myIttChild.Current.Name
                        lRowNode.Item("LocalName") = myIttChild.Current.LocalName
                        lRowNode.Item("Prefix") = myIttChild.Current.Prefix
                        lRowNode.Item("InnerXML") = myIttChild.Current.InnerXml
                        lRowNode.Item("OuterXML") = myIttChild.Current.OuterXml
                        lRowNode.Item("BaseURI") = myIttChild.Current.BaseURI
                        lRowNode.Item("NamespaceURI") = myIttChild.Current.NamespaceURI
                        lDataTable.Rows.Add(lRowNode)
                    End If
                End If
                ' The vertical layout reads attributes after the child's row while lTreeInfo still
                ' holds the child's path, so the attribute rows carry that path.
                If Not lHorizontal AndAlso myIttChild.Current.HasAttributes Then
                    If Not getAttributes(myIttChild, lDataTable, lRow) Then
                        Return False
                    End If
                End If
                ' This child's path becomes strTreeInfo one level down.
                If myIttChild.Current.HasChildren Then
                    If Not getChildren(myIttChild, lDataTable, lTreeInfo, lRow) Then
                        Return False
                    End If
                End If
                intChild = intChild + 1
            Loop
            Return True
        Catch ex As Exception
            lErrorMessage = "[getChildren] " & ex.Message
            Return False
        End Try
    End Function

    Private Function getAttributes(ByRef myItt As XPathNodeIterator, ByRef lDataTable As DataTable, ByRef lRow As DataRow) As Boolean
        Try
            ' Works on a clone so that moving Current onto the attributes leaves the caller's
            ' iterator on the element for the child walk that follows.
            Dim myClone As XPathNodeIterator = myItt.Clone
            Dim blnFirst As Boolean = myClone.Current.MoveToFirstAttribute
            Do While blnFirst
                If lHorizontal Then
                    ' Each attribute goes to an a_ column named by its qualified name, created
                    ' when first seen.
                    If lDataTable.Columns.IndexOf("a_" & myClone.Current.Name) < 0 Then
                        lDataTable.Columns.Add(New DataColumn("a_" & myClone.Current.Name))
                    End If
                    lRow.Item("a_" & myClone.Current.Name) = myClone.Current.Value
                Else
                    ' One row per attribute, tagged with the lTreeInfo of its element.
                    Dim lRowNode As DataRow = lDataTable.NewRow
                    lRowNode.Item("Type") = "attribute"
                    lRowNode.Item("TreeInfo") = lTreeInfo
                    lRowNode.Item("Value") = myClone.Current.Value
                    lRowNode.Item("Name") = myClone.Current.Name
                    lRowNode.Item("LocalName") = myClone.Current.LocalName
                    lRowNode.Item("Prefix") = myClone.Current.Prefix
                    lRowNode.Item("InnerXML") = myClone.Current.InnerXml
                    lRowNode.Item("OuterXML") = myClone.Current.OuterXml
                    lRowNode.Item("BaseURI") = myClone.Current.BaseURI
                    lRowNode.Item("NamespaceURI") = myClone.Current.NamespaceURI
                    lDataTable.Rows.Add(lRowNode)
                End If
                blnFirst = myClone.Current.MoveToNextAttribute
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
        Set(ByVal Value As DataSet)
            dbDataset = Value
        End Set
    End Property
    Public Function RunStoredProcedure(ByVal colSPname As String, ByVal colName() As String, ByVal colType() As String, ByVal colSize() As String, ByVal colValue() As String, ByVal colDirection() As String, ByVal colVariable() As String) As Boolean
        ' Always fails, because an XML file has no stored procedures to run.
        lErrorMessage = "The XML-driver doesn's support running Stored Procedures!"
        Return False
    End Function

End Class
