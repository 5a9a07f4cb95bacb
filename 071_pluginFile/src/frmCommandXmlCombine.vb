''' <summary>
''' A dialog that edits three settings held in the shared gData array: an XML input file, an XML
''' output file and a root path. Load copies gData(0) to gData(2) into the text boxes, and OK writes
''' them back only when all three are non-empty. The root path can be picked by opening any XML file
''' into the tree view and clicking a node. That click writes the chain of node names from the top
''' down as "&lt;a&gt;&lt;b&gt;&lt;c&gt;". The picture box beside each field focuses that field and
''' opens a shared popup menu.
''' </summary>
Public Class frmCommandXmlCombine


    Private Sub frmCommandXmlCombine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' gData must already hold at least three elements when the form opens, or these reads
        ' throw.
        txtXMLinput.Text = gData(0)
        txtOutput.Text = gData(1)
        txtRootPath.Text = gData(2)

    End Sub


    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub


    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Checks run in field order and stop at the first empty one, so at most one new error icon
        ' appears per click, while fields that pass have their icon cleared.
        If txtXMLinput.Text = "" Then
            ErrorProvider1.SetError(txtXMLinput, "XML input file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtXMLinput, "")
        End If

        If txtOutput.Text = "" Then
            ErrorProvider1.SetError(txtOutput, "XML output file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutput, "")
        End If

        If txtRootPath.Text = "" Then
            ErrorProvider1.SetError(txtRootPath, "Root path not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtRootPath, "")
        End If

        ' ReDim without Preserve discards the old array and leaves exactly three slots, so any
        ' extra entries a caller stored in gData are lost.
        ReDim gData(2)
        gData(0) = txtXMLinput.Text
        gData(1) = txtOutput.Text
        gData(2) = txtRootPath.Text

        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub LoadTreeViewFromXmlFile(ByVal filename As String, ByVal trv As TreeView)
        Try
            Dim xmlDoc = New System.Xml.XmlDocument
            ' With no resolver, Load does not fetch external DTDs or entities referenced by the
            ' file.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(filename)

            trv.Nodes().Clear()

            trv.Nodes.Add(New TreeNode(xmlDoc.DocumentElement.Name))

            Dim xmlNode As TreeNode = New TreeNode()

            ' The node created just above is replaced at once by the root node added to the empty
            ' tree.
            xmlNode = trv.Nodes(0)

            ' The whole recursive fill runs between BeginUpdate and EndUpdate, so the tree
            ' repaints once rather than per node.
            trv.BeginUpdate()

            addTreeNode(xmlDoc.DocumentElement, xmlNode)

            trv.EndUpdate()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadTreeViewFromXmlFile", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub addTreeNode(ByVal xmlNode As System.Xml.XmlNode, ByVal treeNode As TreeNode)
        Try
            If xmlNode.HasChildNodes Then
                Dim ixmlNode As System.Xml.XmlNode
                Dim inode As TreeNode

                For i As Integer = 0 To xmlNode.ChildNodes.Count - 1

                    ixmlNode = xmlNode.ChildNodes(i)
                    treeNode.Nodes.Add(New TreeNode(ixmlNode.Name))
                    ' The tree node starts with no children and one is added per XML child in
                    ' order, so index i is always the node just added.
                    inode = treeNode.Nodes(i)
                    addTreeNode(ixmlNode, inode)

                Next
            Else
                ' Leaves show their markup instead of their name, e.g. a text child "hello" shows
                ' "hello" rather than "#text", and an empty element shows "<a />".
                treeNode.Text = xmlNode.OuterXml.Trim()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdBrowseOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseOutput.Click

        With SaveFileDialog1
            .Filter = "XML files|*.xml"

            ' The dialog is seeded only when the path has no invalid characters, because
            ' GetDirectoryName and GetFileName throw on them.
            If txtOutput.Text <> "" And txtOutput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtOutput.Text)
                .FileName = IO.Path.GetFileName(txtOutput.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'Any required processing
                txtOutput.Text = .FileName
            End If
        End With

    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        With OpenFileDialog1
            .Filter = "XML files|*.xml|All files|*.*"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                LoadTreeViewFromXmlFile(.FileName, tvXML)
            End If
        End With

    End Sub

    Private Sub tvXML_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvXML.NodeMouseClick

        Try
            Dim fullPath As String = ""
            ' Walks parents up to the root, prepending each name, e.g. clicking "b" under "a"
            ' under "doc" gives "<doc><a><b>".
            fullPath = "<" + e.Node.Text + ">"
            Dim node As TreeNode = e.Node
            Do While node.Parent IsNot Nothing
                fullPath = "<" + node.Parent.Text + ">" + fullPath
                node = node.Parent
            Loop
            txtRootPath.Text = fullPath
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmdBrowseExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseExcel.Click

        With OpenFileDialog1
            .Filter = "XML files|*.xml|All files|*.*"

            If txtXMLinput.Text <> "" And txtXMLinput.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtXMLinput.Text)
                .FileName = IO.Path.GetFileName(txtXMLinput.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                'Any required processing
                txtXMLinput.Text = .FileName
            End If
        End With

    End Sub

    Private Sub picOutput_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutput.MouseDown

        txtOutput.Focus()
        ' Focus moves to the matching text box before the menu opens at the click point inside the
        ' picture box.
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picRootPath_MouseDown(sender As Object, e As MouseEventArgs) Handles picRootPath.MouseDown

        txtRootPath.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picXMLinput_MouseDown(sender As Object, e As MouseEventArgs) Handles picXMLinput.MouseDown

        txtXMLinput.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

End Class
