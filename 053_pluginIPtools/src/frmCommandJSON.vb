' Edits one JSON import configuration held in the shared gData array: Load fills the fields from
' slots 0, 1 and 3 to 6, and OK validates them and writes them back. The form offers two ways to
' browse the file and pick an import root. The legacy mode uses the IPWorks Json component, tags
' each tree node with an XPath string, and loads children only when a node is selected, at most
' 100 per level. The new mode reads the whole document with Newtonsoft.Json, tags nodes with
' JTokens, and builds a JSONPath-style string from the selected node.
Imports System.IO
Imports System.Windows.Forms
Imports nsoftware.IPWorks
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class frmCommandJSON

    ''' <summary>
    ''' A single component instance is shared by OldParser and the legacy AfterSelect handler, and
    ''' each of them repositions its XPath cursor before reading.
    ''' </summary>
    Private WithEvents myJSON As New Json

    ''' <summary>
    ''' Errors the component raises as events are shown here, while exceptions thrown by Parse or
    ''' XPath assignment go to the callers' Catch blocks.
    ''' </summary>
    Private Sub myJSON_OnError(sender As Object, e As nsoftware.IPWorks.JsonErrorEventArgs) Handles myJSON.OnError
        MessageBox.Show(e.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Slot 0 equal to "NEW" selects the new parser, and any other value selects legacy. The option
    ''' is set before txtRootPath is filled because its CheckedChanged handler clears that field.
    ''' </summary>
    Private Sub frmCommandJson2Recordset_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cmbFloatParseHandling.Text = "Decimal"

        Select Case gData(0)
            Case "NEW"
                optNew.Checked = True
            Case Else
                optLegacy.Checked = True
        End Select

        txtJSONfile.Text = gData(1)
        txtRootPath.Text = gData(3)
        txtRecordSet.Text = gData(4)
        txtTableName.Text = gData(5)

        ' Slot 6 overrides the "Decimal" default only when it is non-empty.
        If gData(6) <> "" Then cmbFloatParseHandling.Text = gData(6)

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' The three required fields are checked in order, and the first empty one gets an error icon
    ''' and returns before gData is touched. The table name and float handling are optional.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If txtJSONfile.Text = "" Then

            ErrorProvider1.SetError(txtJSONfile, "JSON file not configured!")
            Exit Sub

        Else

            ErrorProvider1.SetError(txtJSONfile, "")

        End If

        If txtRootPath.Text = "" Then

            ErrorProvider1.SetError(txtRootPath, "Import root path not configured!")
            Exit Sub

        Else

            ErrorProvider1.SetError(txtRootPath, "")

        End If

        If txtRecordSet.Text = "" Then

            ErrorProvider1.SetError(txtRecordSet, "Recordset not configured!")
            Exit Sub

        Else

            ErrorProvider1.SetError(txtRecordSet, "")

        End If

        'store values in gData array
        ReDim gData(6)
        ' The ReDim above creates a fresh array with indices 0 to 6, and slot 2 is not written
        ' here.
        gData(0) = IIf(optNew.Checked, "NEW", "LEGACY")
        gData(1) = txtJSONfile.Text
        gData(3) = txtRootPath.Text
        gData(4) = txtRecordSet.Text
        gData(5) = txtTableName.Text
        gData(6) = cmbFloatParseHandling.Text

        ' Setting DialogResult closes the modal form, and the caller then reads the values from
        ' gData.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdBrowseJSONfile_Click(sender As Object, e As EventArgs) Handles cmdBrowseJSONfile.Click

        With OpenFileDialog1

            .Filter = "JSON files (*.*)|*.*"

            ' The dialog is seeded from the current text only when that text has no invalid path
            ' characters, which keeps Path.GetDirectoryName and GetFileName from throwing.
            If txtJSONfile.Text <> "" And txtJSONfile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then

                .InitialDirectory = Path.GetDirectoryName(txtJSONfile.Text)
                .FileName = Path.GetFileName(txtJSONfile.Text)

            Else

                .FileName = ""

            End If

            If .ShowDialog = DialogResult.OK Then

                txtJSONfile.Text = .FileName

            End If

        End With

    End Sub

    ''' <summary>
    ''' This handler is wired to cmdParseJson and sends the click to one parser depending on the
    ''' selected mode.
    ''' </summary>
    Private Sub cmdOpenFile_Click(sender As Object, e As EventArgs) Handles cmdParseJson.Click

        If optNew.Checked Then

            NewParser()
            Exit Sub

        End If

        OldParser()

    End Sub

    ''' <summary>
    ''' Builds the root node and its first-level children only. Deeper levels are filled in by
    ''' AfterSelect from each node's XPath tag.
    ''' </summary>
    Private Sub OldParser()

        MainCursorBusy(Me)

        cmdParseJson.Enabled = False
        cmdParseJson.Refresh()

        Dim nodeCount As Integer

        Try

            tvwXpath.BeginUpdate()

            ' Reset discards the previously parsed document before the new InputFile is parsed.
            myJSON.Reset()
            tvwXpath.Nodes.Clear()

            myJSON.InputFile = txtJSONfile.Text
            myJSON.Parse()

            ' Start by selecting the root element of the document.
            myJSON.XPath = "/"

            ' Get the element name - this first node will be the root node.
            Dim name As String = myJSON.XElement

            ' We can also get the XNode based on the path.
            myJSON.XPath = "/" & name

            Dim xmlNode As New TreeNode(name)

            xmlNode.Tag = myJSON.XPath
            tvwXpath.Nodes.Add(xmlNode)

            nodeCount = myJSON.XChildren.Count
            ' A root with 250 children shows only the first 100.
            If nodeCount > 100 Then nodeCount = 100

            For itemIndex As Integer = 1 To nodeCount

                ' Component XPath indices are 1-based, so the first child is "/root/[1]".
                myJSON.XPath = "/" & name & "/[" & itemIndex.ToString & "]"
                xmlNode = New TreeNode(myJSON.XElement)
                xmlNode.Tag = "/" & name & "/[" & itemIndex.ToString & "]"
                tvwXpath.Nodes(0).Nodes.Add(xmlNode)

            Next

        Catch ex As Exception

            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally

            tvwXpath.EndUpdate()

            For Each n As TreeNode In tvwXpath.Nodes

                If n.Level = 0 Then

                    n.Expand()

                End If

            Next

            ' Selecting the root raises AfterSelect, which in legacy mode clears and rebuilds the
            ' root's children and shows its path.
            If tvwXpath.Nodes.Count > 0 Then tvwXpath.SelectedNode = tvwXpath.Nodes(0)

            cmdParseJson.Enabled = True
            MainCursorDefault(Me)

        End Try

    End Sub

    ''' <summary>
    ''' Clears the previous selection, then loads and displays the whole file under a root node
    ''' named "$".
    ''' </summary>
    Private Sub NewParser()

        MainCursorBusy(Me)
        txtRootPath.Text = ""
        txtSelectedValue.Text = ""

        cmdParseJson.Enabled = False
        cmdParseJson.Refresh()

        Try

            Using file As StreamReader = New StreamReader(txtJSONfile.Text)

                Using reader As JsonTextReader = New JsonTextReader(file)

                    ' JToken.Load reads the entire document into memory, and the Using blocks
                    ' close the file even when parsing fails.
                    Dim jsonData As JToken = JToken.Load(reader)
                    LoadTreeview(jsonData, "$")

                End Using

            End Using

        Catch ex As Exception

            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally

            cmdParseJson.Enabled = True
            MainCursorDefault(Me)

        End Try

    End Sub

    ''' <summary>
    ''' Exceptions while the tree is being built are swallowed, so a partly built tree can remain.
    ''' Drawing is still resumed and the root expanded in Finally.
    ''' </summary>
    Private Sub LoadTreeview(root As JToken, rootName As String)

        tvwXpath.BeginUpdate()
        tvwXpath.Nodes.Clear()

        Try

            Dim rootnode As TreeNode = tvwXpath.Nodes(tvwXpath.Nodes.Add(New TreeNode(rootName)))
            rootnode.Tag = root
            rootnode.ToolTipText = ""

            AddNode(root, rootnode)

        Catch ex As Exception

        Finally

            tvwXpath.EndUpdate()

            For Each n As TreeNode In tvwXpath.Nodes

                If n.Level = 0 Then

                    n.Expand()

                End If

            Next

        End Try

    End Sub

    ''' <summary>
    ''' Recurses through the token. Object properties become nodes named after the property, and
    ''' array items become 0-based "[i]" nodes. A scalar stores its text in the tooltip of its node,
    ''' and AfterSelect later reads that text as the selected value. For {"a":[1,2]} the result is $
    ''' &gt; a &gt; [0] with tooltip 1 and [1] with tooltip 2.
    ''' </summary>
    Private Sub AddNode(token As JToken, inTreeNode As TreeNode)

        If token Is Nothing Then Exit Sub
        If TypeOf token Is JValue Then
            inTreeNode.ToolTipText = token.ToString
        ElseIf TypeOf token Is JObject Then

            Dim obj As JObject = CType(token, JObject)

            ' The tag will hold a reference to the object
            For Each p As JProperty In obj.Properties

                Dim newChild As TreeNode = inTreeNode.Nodes(inTreeNode.Nodes.Add(New TreeNode(p.Name)))
                newChild.Tag = p
                newChild.ToolTipText = ""

                AddNode(p.Value, newChild)

            Next

        ElseIf TypeOf token Is JArray Then

            Dim arr As JArray = CType(token, JArray)
            For index = 0 To arr.Count - 1

                Dim newChild As TreeNode = inTreeNode.Nodes(inTreeNode.Nodes.Add(New TreeNode("[" & index.ToString() & "]")))
                newChild.Tag = arr.Item(index)
                newChild.ToolTipText = ""
                AddNode(arr.Item(index), newChild)

            Next index

        End If

    End Sub

    ''' <summary>
    ''' In legacy mode the selected node's XPath tag drives the component. The handler shows the
    ''' path and the value with its surrounding double quotes trimmed, then rebuilds up to 100
    ''' children. The tree is disabled during the rebuild so clicks cannot start another selection.
    ''' </summary>
    Private Sub tvwXpath_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvwXpath.AfterSelect

        If optLegacy.Checked Then

            MainCursorBusy(Me)

            Dim nodeCount As Integer,
                currentPath As String

            tvwXpath.BeginUpdate()

            tvwXpath.Enabled = False

            Try

                myJSON.XPath = tvwXpath.SelectedNode.Tag.ToString

                txtRootPath.Text = myJSON.XPath
                txtSelectedValue.Text = myJSON.XText.Trim(""""c)

                currentPath = tvwXpath.SelectedNode.Tag.ToString

                nodeCount = myJSON.XChildren.Count
                If nodeCount > 100 Then nodeCount = 100

                'add elements
                tvwXpath.SelectedNode.Nodes.Clear()

                For itemIndex As Integer = 1 To nodeCount

                    myJSON.XPath = currentPath & "/[" & itemIndex.ToString & "]"

                    Dim elementName As String

                    Try

                        elementName = myJSON.XElement

                        ' Children with no element name, such as array items, are labeled with
                        ' their 1-based index instead.
                        If elementName.Length = 0 Then

                            elementName = "[" & itemIndex.ToString & "]"

                        End If

                        Dim xmlNode As New TreeNode(elementName)
                        xmlNode.Tag = currentPath & "/[" & itemIndex.ToString & "]"
                        tvwXpath.SelectedNode.Nodes.Add(xmlNode)

                    Catch ex As Exception

                    End Try

                Next

            Catch ex As Exception

                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Finally

                tvwXpath.Enabled = True
                tvwXpath.EndUpdate()
                MainCursorDefault(Me)

            End Try

        Else

            ' FullPath joins node texts with a backslash. For example, "$\a\[0]" becomes "$.a.[0]"
            ' and then "$.a[0]".
            txtRootPath.Text = tvwXpath.SelectedNode.FullPath.Replace("\", ".").Replace(".[", "[")
            txtSelectedValue.Text = tvwXpath.SelectedNode.ToolTipText

        End If

    End Sub

    ''' <summary>
    ''' In legacy mode BeforeExpand and AfterExpand form a pair that suspends tree redrawing while a
    ''' node expands.
    ''' </summary>
    Private Sub tvwXpath_BeforeExpand(sender As Object, e As TreeViewCancelEventArgs) Handles tvwXpath.BeforeExpand

        If optLegacy.Checked Then tvwXpath.BeginUpdate()

    End Sub

    Private Sub tvwXpath_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles tvwXpath.AfterExpand

        If optLegacy.Checked Then tvwXpath.EndUpdate()

    End Sub

    ''' <summary>
    ''' Focus moves to the matching field before the menu from ContextPopupMenu opens at the click
    ''' point on the picture box.
    ''' </summary>
    Private Sub picJSONfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picJSONfile.MouseDown

        txtJSONfile.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picRecordSet_MouseDown(sender As Object, e As MouseEventArgs) Handles picRecordSet.MouseDown

        txtRecordSet.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picRootPath_MouseDown(sender As Object, e As MouseEventArgs) Handles picRootPath.MouseDown

        txtRootPath.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picTableName_MouseDown(sender As Object, e As MouseEventArgs) Handles picTableName.MouseDown

        txtTableName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ''' <summary>
    ''' The tree is cleared because the two modes store different tag types, XPath strings in legacy
    ''' and JTokens in new, and the legacy AfterSelect handler reads tags as XPath.
    ''' </summary>
    Private Sub optLegacy_CheckedChanged(sender As Object, e As EventArgs) Handles optLegacy.CheckedChanged

        panelNew.Visible = False

        tvwXpath.Nodes.Clear()
        txtRootPath.Text = ""
        txtSelectedValue.Text = ""

        lblQueryInfo.Text = "Import root path :"
        lblParserInfo.Text = "JSON Parser, select the node to import from :"

    End Sub

    ''' <summary>
    ''' The new mode shows its extra panel and relabels the path field as a JSONPath query.
    ''' </summary>
    Private Sub optNew_CheckedChanged(sender As Object, e As EventArgs) Handles optNew.CheckedChanged

        panelNew.Visible = True

        txtRootPath.Text = ""
        txtSelectedValue.Text = ""

        lblQueryInfo.Text = "JSONPath query :"
        lblParserInfo.Text = "JSON content :"

    End Sub

End Class
