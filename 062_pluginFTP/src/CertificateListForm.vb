' Lets the user pick a certificate from the Windows certificate stores and hands it back through
' the public SelectedCertificate field. BuildTree makes one root node per store location, and
' AddStore hangs an open X509Store in each child node's Tag. Selecting a store node fills the list
' from that store, with Certificate turning each certificate into display strings. OK copies the
' selected item's certificate out and closes the form. The stores held in node Tags are closed
' again whenever the tree is rebuilt or the extra stores are removed.
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates


Friend Class CertificateListForm
    Inherits Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' With allNames True, BuildTree ticks the all-names menu, so stores beyond My are listed from
    ''' the start.
    ''' </summary>
    Public Sub New(ByVal allNames As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        _AllNames = allNames
    End Sub

    ''' <summary>
    ''' The location and name are kept as enum text, because the Load handler matches them against
    ''' node captions built from the same ToString values.
    ''' </summary>
    Public Sub New(ByVal allNames As Boolean, ByVal location As StoreLocation, ByVal name As StoreName)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        _AllNames = allNames
        _StartLocation = location.ToString()
        _StartName = name.ToString()
    End Sub

    ''' <summary>
    ''' Stays Nothing unless OK is pressed, so a caller can test it for Nothing after the form
    ''' closes to tell a choice from a cancel.
    ''' </summary>
    Public SelectedCertificate As X509Certificate2 = Nothing
    ''' <summary>
    ''' Holds only the store most recently created by AddStore; each listed store is also kept in
    ''' its own node's Tag.
    ''' </summary>
    Private _Store As X509Store
    Private _AllNames As Boolean = False
    Private _StartLocation As String = ""
    Private _StartName As String = ""

    Private Sub CertificateListForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lvwTreeView.Columns.Add("Certificate Stores", Me.lvwTreeView.Width + 4, HorizontalAlignment.Left)
        Me.treeView.BringToFront()
        Me.lblStatus.BringToFront()
        Me.listView.Columns.Add("Issued To", 150, HorizontalAlignment.Left)
        Me.listView.Columns.Add("Issued By", 150, HorizontalAlignment.Left)
        Me.listView.Columns.Add("Email Address", 150, HorizontalAlignment.Left)
        Me.listView.Columns.Add("Expires", 75, HorizontalAlignment.Left)
        Me.listView.Columns.Add("Friendly", 150, HorizontalAlignment.Left)
        Me.listView.Columns.Add("Serial #", 150, HorizontalAlignment.Left)
        Me.listView.Columns.Add("Usage", 200, HorizontalAlignment.Left)
        Me.BuildTree()
        ' Picks the first node to select. If a start name is given but not found under the
        ' matching location, Load returns with no selection. With no start name, it takes that
        ' location's first store, or the location node itself when it has no stores. With no start
        ' location, it takes the first store under the top root.
        If _StartLocation <> String.Empty Then
            For Each root As TreeNode In Me.treeView.Nodes
                If root.Text = _StartLocation Then
                    If _StartName <> String.Empty Then
                        For Each child As TreeNode In root.Nodes
                            If child.Text = _StartName Then
                                Me.treeView.SelectedNode = child
                                Return
                            End If
                        Next
                        Return
                    ElseIf root.Nodes.Count > 0 Then
                        Me.treeView.SelectedNode = root.Nodes(0)
                        Return
                    Else
                        Me.treeView.SelectedNode = root
                        Return
                    End If
                End If
            Next
        ElseIf Me.treeView.Nodes.Count > 0 Then
            Me.treeView.SelectedNode = Me.treeView.TopNode.FirstNode
        End If
    End Sub


    Private Sub BuildTree()
        ' Stores still held in the old nodes are closed before the nodes are cleared, so a refresh
        ' does not leave them open.
        Cursor.Current = Cursors.WaitCursor
        Me.treeView.BeginUpdate()
        For Each root As TreeNode In Me.treeView.Nodes
            For Each child As TreeNode In root.Nodes
                Dim oldStore As X509Store = TryCast(child.Tag, X509Store)
                If oldStore IsNot Nothing Then oldStore.Close()
            Next
        Next
        Me.treeView.Nodes.Clear()
        AddLocation(StoreLocation.CurrentUser)
        AddLocation(StoreLocation.LocalMachine)
        ' PerformClick toggles the menu check, so this adds the extra stores only if the menu is
        ' unchecked at this point; menuRefresh_Click unchecks it first for this reason.
        If _AllNames = True Then Me.menuOptionsAllNames.PerformClick()
        Me.treeView.EndUpdate()
        Cursor.Current = Cursors.Default
    End Sub


    Private Sub menuOptionsAllNames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOptionsAllNames.Click
        ' The click handler flips the check itself, and both menu clicks and BuildTree's
        ' PerformClick go through this line.
        Me.menuOptionsAllNames.Checked = Not Me.menuOptionsAllNames.Checked
        If menuOptionsAllNames.Checked Then
            For Each root As TreeNode In Me.treeView.Nodes
                AddStores(root)
            Next
        Else
            For Each root As TreeNode In Me.treeView.Nodes
                RemoveStores(root)
            Next
        End If
    End Sub


    Private Sub AddLocation(ByVal myLocation As StoreLocation)
        ' Image index 2 marks a location node. Its Tag holds the StoreLocation, which AddStores
        ' and menuRefresh_Click cast back.
        Dim location As TreeNode = New TreeNode(myLocation.ToString(), 2, 2)
        location.Tag = myLocation
        Me.AddStore(location, myLocation, StoreName.My)
        If Me.menuOptionsAllNames.Checked Then
            Me.AddStores(location)
        End If
        ' A location appears only if at least one store under it opened, which normally means its
        ' My store.
        If location.Nodes.Count > 0 Then Me.treeView.Nodes.Add(location)
    End Sub


    Private Sub RemoveLocations()
        ' Removes every root from index 2 onward, counting down so that each RemoveAt leaves the
        ' lower indexes unchanged.
        For i As Integer = Me.treeView.Nodes.Count - 1 To 2 Step -1
            Me.treeView.Nodes.RemoveAt(i)
        Next
    End Sub

    Private Sub AddStores(ByVal node As TreeNode)
        ' The node's Tag must be the StoreLocation set by AddLocation, or this cast fails.
        Dim location As StoreLocation = CType(node.Tag, StoreLocation)
        Cursor.Current = Cursors.WaitCursor
        AddStore(node, location, StoreName.AddressBook)
        AddStore(node, location, StoreName.CertificateAuthority)
        AddStore(node, location, StoreName.Disallowed)
        AddStore(node, location, StoreName.Root)
        AddStore(node, location, StoreName.TrustedPeople)
        AddStore(node, location, StoreName.TrustedPublisher)
    End Sub

    Private Sub AddStore(ByVal myParent As TreeNode, ByVal myLocation As StoreLocation, ByVal myName As StoreName)
        Try
            Me._Store = New X509Store(myName, myLocation)
            ' OpenExistingOnly throws for a store that does not exist. The empty Catch swallows
            ' that, so such a store simply gets no node.
            Me._Store.Open(OpenFlags.OpenExistingOnly)
            ' My is listed even when it is empty. Other empty stores are closed and left out. A
            ' listed store stays open, held in its node's Tag.
            If Me._Store.Certificates.Count > 0 OrElse myName = StoreName.My Then
                Dim Store As TreeNode = New TreeNode(myName.ToString(), 0, 1)
                myParent.Nodes.Add(Store)
                myParent.LastNode.Tag = Me._Store
            Else
                Me._Store.Close()
            End If
        Catch
        End Try
    End Sub


    Private Sub RemoveStores(ByVal node As TreeNode)
        ' Walks backwards so that removing a node does not shift the ones not yet visited; the My
        ' node is always kept.
        For i As Integer = node.Nodes.Count - 1 To 0 Step -1
            If node.Nodes(i).Text <> StoreName.My.ToString Then
                Dim oldStore As X509Store = TryCast(node.Nodes(i).Tag, X509Store)
                If oldStore IsNot Nothing Then oldStore.Close()
                node.Nodes(i).Remove()
            End If
        Next

        ' A location left with no children is removed, keeping the same rule AddLocation uses.
        If node.Nodes.Count = 0 Then
            Me.treeView.Nodes.Remove(node)
        End If

    End Sub


    Private Sub treeView_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeView.AfterSelect
        Me.listView.Items.Clear()
        If TypeOf e.Node.Tag Is X509Store Then
            Dim store As X509Store = CType(e.Node.Tag, X509Store)
            ' The store is opened read-only again on every selection, then read from directly.
            store.Open(OpenFlags.ReadOnly)
            For Each x509 As X509Certificate In store.Certificates
                Dim cert As Certificate = New Certificate(x509)
                ' Image index 3 marks a certificate row. The Tag keeps the certificate object, and
                ' cmdOK_Click reads it back from there.
                Dim Item As ListViewItem = Me.listView.Items.Add(cert.IssuedTo, 3)
                Item.SubItems.Add(cert.IssuedBy)
                Item.SubItems.Add(cert.EmailAddress)
                Item.SubItems.Add(cert.ExpirationDate)
                Item.SubItems.Add(cert.FriendlyName)
                Item.SubItems.Add(cert.SerialNumber)
                Item.SubItems.Add(cert.Usage)
                Item.Tag = x509
            Next
            ' Builds the status text, for example "There are 3 certificates available in "My"" for
            ' a store holding three.
            If store.Certificates.Count = 1 Then
                Me.lblStatus.Text = "There is 1 certificate"
            Else
                Me.lblStatus.Text = "There are " & store.Certificates.Count & " certificates"
            End If
            Me.lblStatus.Text &= " available in """ & store.Name & """"
        Else
            Me.lblStatus.Text = "Select a folder to view available certificates"
        End If
    End Sub


    Private Sub listView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listView.SelectedIndexChanged
        ' OK is enabled only while a row is selected, which lets cmdOK_Click read SelectedItems(0)
        ' without a check.
        If Me.listView.SelectedIndices.Count > 0 Then
            Me.cmdOK.Enabled = True
            Me.lblStatus.Text = "Press OK to select """ & Me.listView.SelectedItems(0).Text & """"
        Else
            Me.cmdOK.Enabled = False
            Me.lblStatus.Text = "Select certificate and press OK"
        End If
    End Sub


    Private Sub panelListView_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelListView.Leave
        ' Leaving the list panel drops the selection, so OK cannot act on a row the user has moved
        ' away from.
        Me.listView.SelectedItems.Clear()
        Me.lblStatus.Text = "Select certificate and press OK"
        Me.cmdOK.Enabled = False
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The cast succeeds because the store's Certificates collection enumerates
        ' X509Certificate2 objects.
        Me.SelectedCertificate = CType(listView.SelectedItems(0).Tag, X509Certificate2)
        Me.Close()
    End Sub

    Private Sub listView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listView.DoubleClick
        ' Double-click reuses the OK path, but only when a row is selected.
        If Me.listView.SelectedItems.Count > 0 Then Me.cmdOK.PerformClick()
    End Sub

    Private Sub menuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRefresh.Click
        ' Remembers the selected node's caption and, for a store node, its location, so the same
        ' store can be selected again after the rebuild.
        Dim selectedName As String = ""
        Dim location As StoreLocation
        Dim store As New X509Store()

        If Not Me.treeView.SelectedNode Is Nothing Then
            selectedName = Me.treeView.SelectedNode.Text
            Dim x509store As X509Store = TryCast(Me.treeView.SelectedNode.Tag, X509Store)
            If Not x509store Is Nothing Then
                store = x509store
                location = store.Location
            End If
        End If

        Me._AllNames = Me.menuOptionsAllNames.Checked
        ' Unchecking here lets BuildTree's PerformClick tick the menu again and re-add the extra
        ' stores if they were shown before.
        Me.menuOptionsAllNames.Checked = False
        Me.BuildTree()

        For Each root As TreeNode In Me.treeView.Nodes
            location = CType(root.Tag, StoreLocation)
            ' A store name is matched only under the location it came from, since My and other
            ' names occur under both locations.
            If store.Location = location Then
                For Each child As TreeNode In root.Nodes
                    If child.Text = selectedName Then
                        Me.treeView.SelectedNode = child
                        Return
                    End If
                Next
            End If
        Next

        ' If no match is found, the first store under the top root is selected, as Load does.
        If (Me.treeView.Nodes.Count > 0) Then Me.treeView.SelectedNode = Me.treeView.TopNode.FirstNode

    End Sub

    ''' <summary>
    ''' Works out the display strings for one certificate once, in its constructor; the read-only
    ''' properties only return them.
    ''' </summary>
    Public Class Certificate
        Private _IssuedTo As String
        Private _IssuedBy As String
        Private _EmailAddress As String
        Private _ExpirationDate As String
        Private _FriendlyName As String
        Private _SerialNumber As String
        Private _Usage As String
        Private _TempCertificate As X509Certificate2

#Region " Constructors "
        Public Sub New(ByVal cert As X509Certificate)
            _TempCertificate = New X509Certificate2(cert)

            _IssuedTo = parseX500Format(_TempCertificate.Subject, "CN")
            _IssuedBy = parseX500Format(_TempCertificate.Issuer, "CN")
            _EmailAddress = parseX500Format(_TempCertificate.Subject, "E")
            ' The expiry is stored as text, NotAfter in the current culture's short date format.
            _ExpirationDate = _TempCertificate.NotAfter.ToShortDateString()
            _FriendlyName = _TempCertificate.FriendlyName
            _SerialNumber = _TempCertificate.SerialNumber
            ' Usage is empty when the "Enhanced Key Usage" lookup returns Nothing, and is
            ' otherwise the joined friendly names of the usages.
            _Usage = If(_TempCertificate.Extensions("Enhanced Key Usage") Is Nothing, "", parseUses(_TempCertificate.Extensions("Enhanced Key Usage")))
        End Sub
#End Region

#Region " Public Properties "
        Public ReadOnly Property IssuedTo() As String
            Get
                Return _IssuedTo
            End Get
        End Property

        Public ReadOnly Property IssuedBy() As String
            Get
                Return _IssuedBy
            End Get
        End Property

        Public ReadOnly Property EmailAddress() As String
            Get
                Return _EmailAddress
            End Get
        End Property

        Public ReadOnly Property ExpirationDate() As String
            Get
                Return _ExpirationDate
            End Get
        End Property

        Public ReadOnly Property FriendlyName() As String
            Get
                Return _FriendlyName
            End Get
        End Property

        Public ReadOnly Property SerialNumber() As String
            Get
                Return _SerialNumber
            End Get
        End Property

        Public ReadOnly Property Usage() As String
            Get
                Return _Usage
            End Get
        End Property

#End Region

#Region " Public Shared Methods "
        ''' <summary>
        ''' Shared helpers for callers that have an X509Certificate but no Certificate instance.
        ''' </summary>
        Public Shared Function GetIssuedBy(ByVal cert As X509Certificate) As String
            Return parseX500Format(cert.Issuer, "CN")
        End Function

        Public Shared Function GetFriendlyName(ByVal cert As X509Certificate) As String
            Dim x509 As New X509Certificate2(cert)
            Return x509.FriendlyName
        End Function
#End Region

#Region " Private Shared Methods "
        ''' <summary>
        ''' Returns the value of the first comma-separated part that starts with label, skipping
        ''' label plus one character for the "=". For example, "CN=Alpha, O=Beta" with "CN" gives
        ''' "Alpha". Returns an empty string when no part matches.
        ''' </summary>
        Private Shared Function parseX500Format(ByVal subject As String, ByVal label As String) As String
            Dim lines() As String = subject.Split(","c)
            Dim temp As String = ""
            For Each line As String In lines
                temp = line.Trim()
                If temp.StartsWith(label) Then
                    parseX500Format = temp.Substring(label.Length + 1)
                    Return parseX500Format
                End If
            Next
            parseX500Format = ""
        End Function


        Private Function parseUses(ByVal extension As X509Extension) As String
            ' The cast requires the extension to be an X509EnhancedKeyUsageExtension.
            Dim extensions As X509EnhancedKeyUsageExtension = CType(extension, X509EnhancedKeyUsageExtension)
            Dim uses As String = ""
            For Each use As Oid In extensions.EnhancedKeyUsages
                uses &= use.FriendlyName & ", "
            Next
            ' Each name gets a trailing ", ". Trim drops the final space and Trim(","c) drops the
            ' final comma, so "A, B, " becomes "A, B", and no usages gives "".
            Return uses.Trim().Trim(","c)
        End Function

#End Region
    End Class

End Class
