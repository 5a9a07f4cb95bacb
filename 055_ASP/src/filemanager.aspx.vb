Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.IO
Imports ComponentArt.Web.UI
Imports System.Security.Cryptography
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Web.UI

''' <summary>
''' Shows a folder tree rooted at the session's base folder and lets the user download a selected
''' file or upload into a sub-folder whose path has a segment equal to their user name. Page_Load
''' runs license, authentication and build checks, configures the upload control from session
''' settings and builds the first tree levels. Select and expand events fill deeper folders on
''' demand and set the session upload folder. Uploads record file names in a marker-delimited
''' session string, which the refresh button turns into nodes. Shell icons are cached per extension
''' as PNG files, and the license region checks encrypted registry values.
''' </summary>
Public Class FileManager
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' These controls are bound by name to the page markup. WithEvents lets the Handles clauses
    ''' below attach to treeview1, ibDownload, ibRefresh, cmdRefresh and ajaxFileUpload1.
    ''' </summary>
    Protected WithEvents updateProgressMain As Global.System.Web.UI.UpdateProgress
    Protected WithEvents lblMessageCaption As Global.System.Web.UI.WebControls.Label
    Protected WithEvents panelMessageDrag As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents lblMessageMessage As Global.System.Web.UI.WebControls.Label
    Protected WithEvents imgMessage As Global.System.Web.UI.WebControls.Image
    Protected WithEvents ButtonOK As Global.System.Web.UI.WebControls.Button
    Protected WithEvents panelMessage As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents ButtonMessage As Global.System.Web.UI.WebControls.Button
    Protected WithEvents ButtonMessage_ModalPopupExtender As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents lblMessageBusy As Global.System.Web.UI.WebControls.Label
    Protected WithEvents panelMessageBusy As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents UpdatePanelBusy As Global.System.Web.UI.UpdatePanel
    Protected WithEvents cmdPopupMessageLog As Global.System.Web.UI.WebControls.Button
    Protected WithEvents popupMessageBusy As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents lblHeader2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Panel1 As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents DropShadowExtender5 As Global.AjaxControlToolkit.DropShadowExtender
    Protected WithEvents lblMessage As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblSelectInfo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents ibDownload As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents ibRefresh As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents treeview1 As Global.ComponentArt.Web.UI.TreeView
    Protected WithEvents panelFileManager As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents UpdatePanelTreeview As Global.System.Web.UI.UpdatePanel
    Protected WithEvents lblUploadInfo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblAllowedFiletypes As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ajaxFileUpload1 As Global.AjaxControlToolkit.AjaxFileUpload
    Protected WithEvents cmdRefresh As Global.System.Web.UI.WebControls.Button
    Protected WithEvents PanelUpload As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents UpdatePanelUpload As Global.System.Web.UI.UpdatePanel
    Protected WithEvents panelMain As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents myContent As Global.ComponentArt.Web.UI.SplitterPaneContent
    Protected WithEvents Splitter1 As Global.ComponentArt.Web.UI.Splitter

    'API declarations for drive mapping
    Private Declare Function WNetAddConnection2 Lib "mpr.dll" Alias "WNetAddConnection2A" (ByRef lpNetResource As NETRESOURCE, ByVal lpPassword As String, ByVal lpUserName As String, ByVal dwFlags As Integer) As Integer
    ''' <summary>
    ''' Both connection functions use the ANSI entry points, so Declare marshals their strings as
    ''' ANSI. CreateCredential cancels any existing connection to the path before adding a new one
    ''' with the session credentials.
    ''' </summary>
    Private Declare Function WNetCancelConnection2 Lib "mpr" Alias "WNetCancelConnection2A" (ByVal lpName As String, ByVal dwFlags As Integer, ByVal fForce As Integer) As Integer
    'API declarations for icons and file types
    <DllImport("shell32.dll", EntryPoint:="SHGetFileInfo", CharSet:=CharSet.Auto)>
    Private Shared Function SHGetFileInfo(
        ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO,
        ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    End Function
    ''' <summary>
    ''' This frees the icon handle from SHGetFileInfo once GetFileIcon has copied it into a managed
    ''' bitmap. Without it, each extension fetched from the shell would leave a GDI icon handle
    ''' open.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="DestroyIcon", SetLastError:=True)>
    Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' Passed as fForce so the cancel goes ahead even when files are still open on the connection.
    ''' </summary>
    Private Const ForceDisconnect As Integer = 1
    ''' <summary>
    ''' Declared Long but assigned into the Integer dwType field of NETRESOURCE; the value fits, so
    ''' the narrowing is harmless.
    ''' </summary>
    Private Const RESOURCETYPE_DISK As Long = &H1
    'TripleDES Variables
    Private lbtVector() As Byte = New Byte(7) {240, 3, 45, 29, 0, 76, 173, 59}
    'Clientserver path specific variables
    Dim ApplicationID As String = "FileManager"
    ''' <summary>
    ''' CheckDaemonLicense sets this to one passphrase and then, if that fails, to another. Appended
    ''' with the machine name, it is the key both for decrypting registry values and for
    ''' re-encrypting the check string.
    ''' </summary>
    Dim ApplicationDATA As String
    ''' <summary>
    ''' Company and LicenseHive, together with ApplicationID, form the registry path under
    ''' HKEY_CURRENT_USER\SOFTWARE that CheckLicense reads.
    ''' </summary>
    Dim Company As String
    Dim LicenseHive As String
    ''' <summary>
    ''' This sizes the szDisplayName buffer. It must equal the SizeConst on SHFILEINFO, or
    ''' Marshal.SizeOf would not match the length the API writes.
    ''' </summary>
    Const MAX_PATH As Integer = 260
    ''' <summary>
    ''' SHGFI_ICON asks for an icon handle. SHGFI_USEFILEATTRIBUTES makes the shell use the
    ''' attribute and extension alone, so no real file has to exist for the lookup.
    ''' </summary>
    Const SHGFI_ICON As Integer = &H100
    Const SHGFI_USEFILEATTRIBUTES As Integer = &H10
    Const FILE_ATTRIBUTE_NORMAL As Integer = &H80

    ''' <summary>
    ''' Three gates run in order, and each failure redirects to the license error page. The license
    ''' result is cached in session, so once it passes, later requests skip the registry read.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The check reruns only while the cached value is not true; a failed result is stored, so
        ' it is tried again on the next request.
        If Not Session("DaemonLicense") Then
            Session("DaemonLicense") = CheckDaemonLicense()
            If Not Session("DaemonLicense") Then
                Session("DaemonLicenseError") = "Please contact the support team."
                ' Redirect with its default arguments ends the response by aborting the thread, so
                ' nothing after it runs on this request.
                Response.Redirect("~/Errors/LicenseError.aspx")
            End If
        End If
        If Not User.Identity.IsAuthenticated = True Then
            'this should never happen, but what the heck...
            Session("DaemonLicenseError") = "Not Authenticated"
            Response.Redirect("~/Errors/LicenseError.aspx")
            Exit Sub
        End If
        ' This is a late-bound comparison, so a session string "1" also passes, and a missing
        ' value compares as zero and redirects.
        If Session("LicenseBuild") <> 1 Then
            Session("DaemonLicenseError") = "License error, a Vendor License is required for this control to work."
            Response.Redirect("~/Errors/LicenseError.aspx")
        End If
        ' On first load the script registers through ClientScript. On postbacks it goes through
        ' ScriptManager under a fresh GUID key, so it runs again after each partial update.
        If Not Page.IsPostBack Then
            'Register upload control javascript initialization code
            Page.ClientScript.RegisterStartupScript(Me.GetType(), "UploadScript", "initUploadControl('ajaxFileUpload1');", True)
            'Set allowed file types
            ajaxFileUpload1.AllowedFileTypes = Session("UploadFiletypes")
            'Display allowed extensions/filetypes
            lblAllowedFiletypes.Text = "Allowed Filetypes: " & Session("UploadFiletypes") & "  Max Size :" & Session("UploadMaxFileSize")
            'Set max filesize
            Select Case Session("UploadMaxFileSize")
                Case "50  Kb"
                    ajaxFileUpload1.MaxFileSize = 51200   '= 50 KB
                Case "100 Kb"
                    ajaxFileUpload1.MaxFileSize = 102400  '= 100 KB
                Case "250 Kb"
                    ajaxFileUpload1.MaxFileSize = 256000  '= 250 KB
                Case "500 Kb"
                    ajaxFileUpload1.MaxFileSize = 512000  '= 500 KB
                Case "1 Mb"
                    ajaxFileUpload1.MaxFileSize = 1048576 '= 1 MB
                Case Else
                    ajaxFileUpload1.MaxFileSize = 51200 '= 50 KB
            End Select
            'Populate treeview
            LoadTreeview()
        Else
            'Update javascript upload code status
            ScriptManager.RegisterStartupScript(Page,
            Page.GetType(), Guid.NewGuid().ToString(), "initUploadControl('ajaxFileUpload1');", True)
        End If
    End Sub

    ''' <summary>
    ''' This rebuilds the tree from scratch, discarding expansion and selection. Only the root
    ''' folder's files and its direct sub-folders with their files are added here; deeper levels
    ''' arrive through the select and expand handlers.
    ''' </summary>
    Private Sub LoadTreeview()
        Try
            treeview1.SelectedNode = Nothing
            treeview1.Nodes.Clear()
            'PopulateTreeView doesn't clear the treeview nodes before populating it so empty it first before populating it
            PanelUpload.Visible = False
            ibDownload.Visible = False
            lblMessage.Text = ""
            ' An empty or missing base folder leaves the tree empty and shows no message.
            If Session("BaseFolder") <> "" Then
                ' Credentials are set up only when both user name and password are present, and
                ' the connection is made before the directory is read.
                If Session("username") <> "" And Session("password") <> "" Then
                    'setup credentials for the network/file location
                    CreateCredential(Session("BaseFolder"), Session("username"), Session("password"))
                End If
                Dim dir As New DirectoryInfo(Session("BaseFolder"))
                'Create a parent node that represents the root directory:
                Dim nodeDirInfo As New ComponentArt.Web.UI.TreeViewNode()
                nodeDirInfo.Text = "FileManager"
                ' The root has an empty Value and Target "Parent", so selecting it takes the Case
                ' Else branch in treeview1_NodeSelected and clears the upload folder.
                nodeDirInfo.Value = ""
                nodeDirInfo.Expanded = True
                nodeDirInfo.ImageUrl = "~/Images/Parent.gif"
                nodeDirInfo.ExpandedImageUrl = "~/Images/ParentExpanded.gif"
                nodeDirInfo.Target = "Parent"
                treeview1.Nodes.Add(nodeDirInfo)
                'Iterate through each directory and recurse
                PopulateTreeView(dir, nodeDirInfo)
            End If
        Catch ex As Exception
            ' Messages are appended rather than replaced, so a connection error from
            ' CreateCredential and this failure can both appear.
            lblMessage.Text &= "Failed to load treeview - " + ex.Message + "<br />"
        End Try
    End Sub

    ''' <summary>
    ''' This adds the files of dirInfo, then each sub-folder together with that sub-folder's files,
    ''' so it fills two levels per call. Existing children are skipped by comparing full paths,
    ''' which lets select and expand call it again on a node that is already filled. With a Nothing
    ''' node, items go straight into the root collection without the duplicate check.
    ''' </summary>
    Private Sub PopulateTreeView(ByVal dirInfo As DirectoryInfo, ByVal treeNode As TreeViewNode)
        Try
            Dim MyExt As String
            For Each fiFile As FileInfo In dirInfo.GetFiles("*.*")
                ' Characters other than word characters, dots and underscores are removed. The
                ' leading dot is kept, so "report.pdf" gives ".pdf" and the cached icon is
                ' ".pdf.png". A file with no extension gives an empty string and always ends with
                ' the blank image.
                MyExt = System.Text.RegularExpressions.Regex.Replace(IO.Path.GetExtension(fiFile.FullName), "[^\w\._]", "")
                ' The icon is cached by the PNG file's existence, so the shell is asked once per
                ' extension. Saving needs write access to the site's Images\Extensions folder.
                If Not System.IO.File.Exists(Server.MapPath("~") & "\Images\Extensions\" & MyExt & ".png") Then
                    'No icon present for Extension so go fetch it from the windows shell and add it to the Extensions folder
                    Try
                        Dim myImage As Drawing.Bitmap = GetFileIcon(MyExt, IconSize.SHGFI_SMALLICON)
                        If Not myImage Is Nothing Then
                            'Save icon to extensions folder
                            myImage.Save(Server.MapPath("~") & "\Images\Extensions\" & MyExt & ".png", System.Drawing.Imaging.ImageFormat.Png)
                        Else
                            'For some reason an icon couldnt be extracted so set the extension to unknown
                            MyExt = ""
                        End If
                    Catch ex As Exception
                        ' Any failure to fetch or save the icon just leaves this file with the
                        ' blank image.
                        MyExt = ""
                    End Try
                End If
                ' Value holds the full path, which the download, select and refresh code read
                ' back. Target "File" is what the select handler branches on.
                Dim nodeFileInfo As New ComponentArt.Web.UI.TreeViewNode()
                nodeFileInfo.Text = fiFile.Name
                nodeFileInfo.Value = fiFile.FullName
                nodeFileInfo.ImageUrl = "~/Images/Blank.gif"
                nodeFileInfo.Target = "File"
                If MyExt <> "" Then nodeFileInfo.ImageUrl = "~/Images/Extensions/" & MyExt & ".png"
                If Not treeNode Is Nothing Then
                    'Check if node already exists
                    If Not TreeNodeExists(treeNode, nodeFileInfo.Value) Then
                        treeNode.Nodes.Add(nodeFileInfo)
                    End If
                Else
                    treeview1.Nodes.Add(nodeFileInfo)
                End If
            Next
            ' Iterate through each subdirectory of the directory
            Dim dirInfoSub As DirectoryInfo
            ' Only the sub-folders' own files are added here, not their sub-folders; those appear
            ' when the sub-folder is expanded or selected.
            For Each dirInfoSub In dirInfo.GetDirectories()
                Dim nodeDirInfo As New ComponentArt.Web.UI.TreeViewNode()
                nodeDirInfo.Text = dirInfoSub.Name
                nodeDirInfo.Value = dirInfoSub.FullName
                ' Sub-folders start collapsed so that opening one raises NodeExpanded, which fills
                ' its next level.
                nodeDirInfo.Expanded = False
                nodeDirInfo.ImageUrl = "~/Images/Parent.gif"
                nodeDirInfo.ExpandedImageUrl = "~/Images/ParentExpanded.gif"
                nodeDirInfo.Target = "SubDir"
                ' This is a case-insensitive substring test anywhere in the full path. For
                ' example, user "ann" marks "D:\Data\Joanne" with the security icon, while
                ' CanUploadTo still refuses it. With no session user name, the ToString call
                ' throws and the outer Catch ends this pass.
                If dirInfoSub.FullName.ToUpper.Contains(Session("username").ToString.ToUpper) Then
                    nodeDirInfo.ImageUrl = "~/Images/ParentSecurity.gif"
                    nodeDirInfo.ExpandedImageUrl = "~/Images/ParentExpandedSecurity.gif"
                End If
                If Not treeNode Is Nothing Then
                    'Check if node already exists
                    If Not TreeNodeExists(treeNode, nodeDirInfo.Value) Then
                        treeNode.Nodes.Add(nodeDirInfo)
                    End If
                Else
                    treeview1.Nodes.Add(nodeDirInfo)
                End If
                'populate the files of the subdirectory
                Dim myPath As String
                ' Each file goes under its sub-folder node, using the same icon lookup and caching
                ' as the first loop.
                For Each fiFile As FileInfo In dirInfoSub.GetFiles("*.*")
                    myPath = System.Text.RegularExpressions.Regex.Replace(IO.Path.GetExtension(fiFile.FullName), "[^\w\._]", "")
                    If Not System.IO.File.Exists(Server.MapPath("~") & "\Images\Extensions\" & myPath & ".png") Then
                        'No icon present for Extension so go fetch it from the windows shell and add it to the Extensions folder
                        Try
                            Dim myImage As Drawing.Bitmap = GetFileIcon(myPath, IconSize.SHGFI_SMALLICON)
                            If Not myImage Is Nothing Then
                                'Save icon to extensions folder
                                myImage.Save(Server.MapPath("~") & "\Images\Extensions\" & myPath & ".png", System.Drawing.Imaging.ImageFormat.Png)
                            Else
                                'For some reason an icon couldnt be extracted so set the extension to unknown
                                myPath = ""
                            End If
                        Catch ex As Exception
                            myPath = ""
                        End Try
                    End If
                    Dim nodeSubFileInfo As New ComponentArt.Web.UI.TreeViewNode()
                    nodeSubFileInfo.Text = fiFile.Name
                    nodeSubFileInfo.Value = fiFile.FullName
                    nodeSubFileInfo.ImageUrl = "~/Images/Blank.gif"
                    nodeSubFileInfo.Target = "File"
                    If myPath <> "" Then nodeSubFileInfo.ImageUrl = "~/Images/Extensions/" & myPath & ".png"
                    'Check if node already exists
                    If Not TreeNodeExists(nodeDirInfo, nodeSubFileInfo.Value) Then
                        nodeDirInfo.Nodes.Add(nodeSubFileInfo)
                    End If
                Next
            Next
        Catch ex As Exception
            lblMessage.Text &= "Failed to add Nodes - " + ex.Message + "<br />"
        End Try
    End Sub

    ''' <summary>
    ''' Only the direct children of checkNode are checked, by exact, case-sensitive string
    ''' comparison of Value; deeper descendants are not searched.
    ''' </summary>
    Private Function TreeNodeExists(ByVal checkNode As TreeViewNode, ByVal strValue As String) As Boolean
        Dim tnChild As TreeViewNode
        For Each tnChild In checkNode.Nodes
            If tnChild.Value = strValue Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The handler branches on the node's Target. A file sets the upload folder to its parent
    ''' directory and may show the download button; a sub-folder sets the upload folder to itself,
    ''' decides the upload panel and fills its children; the root clears the upload folder.
    ''' </summary>
    Private Sub treeview1_NodeSelected(ByVal sender As Object, ByVal e As ComponentArt.Web.UI.TreeViewNodeEventArgs) Handles treeview1.NodeSelected
        Try
            PanelUpload.Visible = False
            ibDownload.Visible = False
            Select Case e.Node.Target
                Case "File"
                    ' For example, "D:\Data\Sales\b.txt" gives "D:\Data\Sales\". The upload panel
                    ' stays hidden for file nodes even though the folder is set.
                    Session("UploadFolder") = IO.Path.GetDirectoryName(e.Node.Value) & "\"
                    ' The download button shows only when the session flag is exactly "1".
                    ' ibDownload_Click checks the flag again before sending anything.
                    ibDownload.Visible = Session("AllowDownloads") = "1"
                Case "SubDir"
                    Session("UploadFolder") = e.Node.Value & "\"
                    ' Upload needs a sub-folder whose path passes CanUploadTo. Filling the node's
                    ' children afterwards makes selecting a folder behave like expanding it.
                    PanelUpload.Visible = CanUploadTo(e.Node.Value)
                    PopulateTreeView(New DirectoryInfo(e.Node.Value), e.Node)
                Case Else
                    Session("UploadFolder") = ""
            End Select
        Catch ex As Exception
            lblMessage.Text &= "Failed to Select Node - " + ex.Message + "<br />"
        Finally
            ' The update runs in Finally so the panel's new visibility reaches the browser even
            ' when an error was caught.
            UpdatePanelUpload.Update()
        End Try
    End Sub

    ''' <summary>
    ''' Uploading is allowed only when AllowUploads is "1" and a path segment equals the user name,
    ''' ignoring case. For example, user "ann" with "D:\Data\ANN\Reports" splits into segments that
    ''' include "ANN", so this returns True; "D:\Data\Joanne" has no such segment and returns False.
    ''' A trailing backslash adds an empty segment, which never matches a non-empty name.
    ''' </summary>
    Private Function CanUploadTo(ByVal folderPath As String) As Boolean
        Dim userName As String = Convert.ToString(Session("username")).ToUpper
        If Convert.ToString(Session("AllowUploads")) <> "1" OrElse userName = "" Then Return False
        Return Array.IndexOf(folderPath.ToUpper.Split("\"c, "/"c), userName) >= 0
    End Function

    ''' <summary>
    ''' Only sub-folder nodes are filled here; the root was filled at load time, and file nodes have
    ''' no children.
    ''' </summary>
    Private Sub treeview1_NodeExpanded(ByVal sender As Object, ByVal e As ComponentArt.Web.UI.TreeViewNodeEventArgs) Handles treeview1.NodeExpanded
        Try
            Select Case e.Node.Target
                Case "SubDir"
                    PopulateTreeView(New DirectoryInfo(e.Node.Value), e.Node)
            End Select
        Catch ex As Exception
            lblMessage.Text &= "Failed to Expand Node - " + ex.Message + "<br />"
        Finally
            UpdatePanelUpload.Update()
        End Try
    End Sub

    ''' <summary>
    ''' The accumulator is reset to a single marker when an upload starts, so cmdRefresh_Click does
    ''' not add names left over from an earlier batch.
    ''' </summary>
    Private Sub ajaxFileUpload1_UploadStart(ByVal sender As Object, ByVal e As AjaxControlToolkit.AjaxFileUploadStartEventArgs) Handles ajaxFileUpload1.UploadStart
        'Define Session("uploadedfile") AS String at THE START
        Session("uploadedfile") = "[isbob]"
    End Sub

    ''' <summary>
    ''' This runs once for each uploaded file. The session upload folder is checked again with
    ''' CanUploadTo, so a file is saved only where the upload panel would have been offered;
    ''' otherwise its temporary data is deleted.
    ''' </summary>
    Private Sub ajaxFileUpload1_UploadComplete(ByVal sender As Object, ByVal e As AjaxControlToolkit.AjaxFileUploadEventArgs) Handles ajaxFileUpload1.UploadComplete
        Try
            If Session("UploadFolder") = "" OrElse Not CanUploadTo(Convert.ToString(Session("UploadFolder"))) Then
                '####################################################################
                '       Ajaxfileupload.ashx handler
                '####################################################################
                ' this handler is executed on every HTTP Post
                ' without an upload folder there is nowhere to save the file,
                ' so just bail and assume a future postback will be performed on the filemanager.aspx file
                '#####################################################################
                e.DeleteTemporaryData()
            Else
                ' GetFileName drops any directory part of the client-supplied name, so the file
                ' lands directly in the upload folder. The upload folder already ends with a
                ' backslash, so the two can be concatenated.
                Dim uploadFileName As String = IO.Path.GetFileName(e.FileName)
                ' After the start marker, uploading a.txt and then b.pdf leaves
                ' "[isbob]a.txt[isbob]b.pdf[isbob]" in session.
                Session("uploadedfile") &= uploadFileName & "[isbob]"
                ajaxFileUpload1.SaveAs(Session("UploadFolder") & uploadFileName)
            End If
        Catch ex As Exception
            lblMessage.Text &= "Failed to save the uploaded file - " + ex.Message + "<br />"
        End Try
    End Sub

    ''' <summary>
    ''' This adds a node under the selected node for each name in the upload accumulator, without
    ''' reading the disk. Value is the upload folder plus the name, the same full path
    ''' PopulateTreeView would produce, so a later expand does not duplicate it. The accumulator is
    ''' not cleared here; repeated clicks are absorbed by TreeNodeExists.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        Dim myNode As ComponentArt.Web.UI.TreeViewNode
        Try
            myNode = treeview1.SelectedNode
            'Add a node for each uploaded file
            For Each f As String In Split(Session("uploadedfile"), "[isbob]", -1, CompareMethod.Text)
                If f <> "" Then
                    Dim myPath As String = System.Text.RegularExpressions.Regex.Replace(IO.Path.GetExtension(f), "[^\w\._]", "")
                    If Not System.IO.File.Exists(Server.MapPath("~") & "\Images\Extensions\" & myPath & ".png") Then
                        'No icon present for Extension so go fetch it from the windows shell and add it to the Extensions folder
                        Try
                            Dim myImage As Drawing.Bitmap = GetFileIcon(myPath, IconSize.SHGFI_SMALLICON)
                            If Not myImage Is Nothing Then
                                'save icon to extensions folder
                                myImage.Save(Server.MapPath("~") & "\Images\Extensions\" & myPath & ".png", System.Drawing.Imaging.ImageFormat.Png)
                            Else
                                'For some reason an icon couldnt be extracted so set the extension to unknown
                                myPath = ""
                            End If
                        Catch ex As Exception
                            myPath = ""
                        End Try
                    End If
                    Dim nodeFileInfo As New ComponentArt.Web.UI.TreeViewNode()
                    nodeFileInfo.Text = System.IO.Path.GetFileName(f)
                    nodeFileInfo.Value = Session("UploadFolder") & f
                    nodeFileInfo.Expanded = False
                    nodeFileInfo.ImageUrl = "~/Images/Blank.gif"
                    nodeFileInfo.Target = "File"
                    If myPath <> "" Then nodeFileInfo.ImageUrl = "~/Images/Extensions/" & myPath & ".png"
                    ' With no selected node, myNode is Nothing, so this throws on the first
                    ' non-empty name and the Catch reports a refresh failure.
                    myNode.Expanded = True
                    If Not TreeNodeExists(myNode, nodeFileInfo.Value) Then
                        myNode.Nodes.Add(nodeFileInfo)
                    End If
                End If
            Next
            ' Both panels are refreshed so the new nodes and the current upload panel state render
            ' in the same partial postback.
            UpdatePanelTreeview.Update()
            UpdatePanelUpload.Update()
        Catch ex As Exception
            lblMessage.Text &= "Failed to Refresh Treeview - " + ex.Message + "<br />"
        End Try
    End Sub

    ''' <summary>
    ''' This shows the modal popup with an error or OK image, caption and message. Any failure is
    ''' swallowed, so no error is raised to the caller.
    ''' </summary>
    Private Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String, ByVal bError As Boolean)
        Try
            If bError Then
                imgMessage.ImageUrl = "~/Images/Error.gif"
            Else
                imgMessage.ImageUrl = "~/Images/OK.gif"
            End If
            lblMessageCaption.Text = strCaption
            lblMessageMessage.Text = strMessage
            ButtonMessage_ModalPopupExtender.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A full rebuild discards expansion and selection, which also hides the upload panel and
    ''' download button again.
    ''' </summary>
    Private Sub ibRefresh_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibRefresh.Click
        LoadTreeview()
    End Sub

    ''' <summary>
    ''' The file comes from the selected node's full path and is sent only when downloads are
    ''' enabled and the path lies under the base folder. If the check fails, the handler returns
    ''' silently.
    ''' </summary>
    Private Sub ibDownload_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibDownload.Click
        Try
            Dim fi As FileInfo = New FileInfo(treeview1.SelectedNode.Value)
            ' The base folder is normalized to end in exactly one separator, so "D:\Data" becomes
            ' "D:\Data\". A file under "D:\Data2\" then fails the prefix test, which it would pass
            ' against "D:\Data" without the separator.
            Dim baseDir As String = IO.Path.GetFullPath(Convert.ToString(Session("BaseFolder"))).TrimEnd("\"c, "/"c) & IO.Path.DirectorySeparatorChar
            If Convert.ToString(Session("AllowDownloads")) <> "1" OrElse Not fi.FullName.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then
                Exit Sub
            End If
            Response.Clear()
            Response.ClearHeaders()
            Response.ClearContent()
            Response.AddHeader("Content-Disposition", "attachment; filename=" & fi.Name)
            Response.AddHeader("Content-Length", fi.Length.ToString())
            Response.ContentType = GetMimeType(IO.Path.GetExtension(fi.Name))
            Response.Flush()
            ' TransmitFile streams the file from disk without loading it into memory. Response.End
            ' then aborts the thread, which the first Catch absorbs so it is not reported as a
            ' download failure.
            Response.TransmitFile(fi.FullName)
            Response.End()
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            ' Clearing can itself throw once headers were flushed, so it is wrapped and ignored,
            ' and the message is still recorded.
            Try
                Response.ClearHeaders()
                Response.ClearContent()
            Catch
            End Try
            lblMessage.Text &= "Failed to download file - " + ex.Message + "<br />"
        End Try
    End Sub

    ' Returns MIME Type By File Extension
    Friend Shared Function GetMimeType(ByVal extension As String) As String
        ' The dictionary ignores case, so ".PDF" and ".pdf" both map to "application/pdf". It is
        ' rebuilt on every call. Add throws on a repeated key, so any new entry needs an extension
        ' not already listed.
        Dim mimes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        mimes.Add(".actx", "application/oleobject")
        mimes.Add(".application", "application/x-ms-application")
        mimes.Add(".asx", "application/x-ms-asx")
        mimes.Add(".asf", "video/x-ms-asf")
        mimes.Add(".axs", "application/olescript")
        mimes.Add(".bas", "text/plain")
        mimes.Add(".bcpio", "application/x-bcpio")
        mimes.Add(".bin", "application/octet-stream")
        mimes.Add(".bmp", "image/bmp")
        mimes.Add(".c", "text/plain")
        mimes.Add(".cat", "application/vnd.ms-pkiseccat")
        mimes.Add(".cdf", "application/x-cdf")
        mimes.Add(".cer", "application/x-x509-ca-cert")
        mimes.Add(".class", "application/octet-stream")
        mimes.Add(".clp", "application/x-msclip")
        mimes.Add(".cmx", "image/x-cmx")
        mimes.Add(".cod", "image/cis-cod")
        mimes.Add(".cpio", "application/x-cpio")
        mimes.Add(".crd", "application/x-mscardfile")
        mimes.Add(".crl", "application/pkix-crl")
        mimes.Add(".crt", "application/x-x509-ca-cert")
        mimes.Add(".csh", "application/x-csh")
        mimes.Add(".css", "text/css")
        mimes.Add(".dcr", "application/x-director")
        mimes.Add(".der", "application/x-x509-ca-cert")
        mimes.Add(".dir", "application/x-director")
        mimes.Add(".dll", "application/x-msdownload")
        mimes.Add(".dms", "application/octet-stream")
        mimes.Add(".doc", "application/msword")
        mimes.Add(".dot", "application/msword")
        mimes.Add(".dvi", "application/x-dvi")
        mimes.Add(".dxr", "application/x-director")
        mimes.Add(".eps", "application/postscript")
        mimes.Add(".etx", "text/x-setext")
        mimes.Add(".evy", "application/envoy")
        mimes.Add(".exe", "application/octet-stream")
        mimes.Add(".fif", "application/fractals")
        mimes.Add(".flr", "x-world/x-vrml")
        mimes.Add(".gif", "image/gif")
        mimes.Add(".gtar", "application/x-gtar")
        mimes.Add(".gz", "application/x-gzip")
        mimes.Add(".h", "text/plain")
        mimes.Add(".hdf", "application/x-hdf")
        mimes.Add(".hlp", "application/winhlp")
        mimes.Add(".hqx", "application/mac-binhex40")
        mimes.Add(".hta", "application/hta")
        mimes.Add(".htc", "text/x-component")
        mimes.Add(".htm", "text/html")
        mimes.Add(".html", "text/html")
        mimes.Add(".htt", "text/webviewhtml")
        mimes.Add(".ico", "image/x-icon")
        mimes.Add(".ief", "image/ief")
        mimes.Add(".iii", "application/x-iphone")
        mimes.Add(".ins", "application/x-internet-signup")
        mimes.Add(".isp", "application/x-internet-signup")
        mimes.Add(".jfif", "image/pipeg")
        mimes.Add(".jpe", "image/jpeg")
        mimes.Add(".jpeg", "image/jpeg")
        mimes.Add(".jpg", "image/jpeg")
        mimes.Add(".js", "application/x-javascript")
        mimes.Add(".latex", "application/x-latex")
        mimes.Add(".lha", "application/octet-stream")
        mimes.Add(".lsf", "video/x-la-asf")
        mimes.Add(".lsx", "video/x-la-asf")
        mimes.Add(".lzh", "application/octet-stream")
        mimes.Add(".m13", "application/x-msmediaview")
        mimes.Add(".m14", "application/x-msmediaview")
        mimes.Add(".m3u", "audio/x-mpegurl")
        mimes.Add(".man", "application/x-troff-man")
        mimes.Add(".mdb", "application/x-msaccess")
        mimes.Add(".me", "application/x-troff-me")
        mimes.Add(".mht", "message/rfc822")
        mimes.Add(".mhtml", "message/rfc822")
        mimes.Add(".mid", "audio/mid")
        mimes.Add(".mny", "application/x-msmoney")
        mimes.Add(".mov", "video/quicktime")
        mimes.Add(".movie", "video/x-sgi-movie")
        mimes.Add(".mp2", "video/mpeg")
        mimes.Add(".mpa", "video/mpeg")
        mimes.Add(".mpe", "video/mpeg")
        mimes.Add(".mpeg", "video/mpeg")
        mimes.Add(".mpg", "video/mpeg")
        mimes.Add(".mpp", "application/vnd.ms-project")
        mimes.Add(".mpv2", "video/mpeg")
        mimes.Add(".ms", "application/x-troff-ms")
        mimes.Add(".mvb", "application/x-msmediaview")
        mimes.Add(".nws", "message/rfc822")
        mimes.Add(".oda", "application/oda")
        mimes.Add(".p10", "application/pkcs10")
        mimes.Add(".p12", "application/x-pkcs12")
        mimes.Add(".p7b", "application/x-pkcs7-certificates")
        mimes.Add(".p7c", "application/x-pkcs7-mime")
        mimes.Add(".p7m", "application/x-pkcs7-mime")
        mimes.Add(".p7r", "application/x-pkcs7-certreqresp")
        mimes.Add(".p7s", "application/x-pkcs7-signature")
        mimes.Add(".pbm", "image/x-portable-bitmap")
        mimes.Add(".pdf", "application/pdf")
        mimes.Add(".pfx", "application/x-pkcs12")
        mimes.Add(".pgm", "image/x-portable-graymap")
        mimes.Add(".pko", "application/ynd.ms-pkipko")
        mimes.Add(".pma", "application/x-perfmon")
        mimes.Add(".pmc", "application/x-perfmon")
        mimes.Add(".pml", "application/x-perfmon")
        mimes.Add(".pmr", "application/x-perfmon")
        mimes.Add(".pmw", "application/x-perfmon")
        mimes.Add(".png", "image/png")
        mimes.Add(".pnm", "image/x-portable-anymap")
        mimes.Add(".pot", "application/vnd.ms-powerpoint")
        mimes.Add(".ppm", "image/x-portable-pixmap")
        mimes.Add(".pps", "application/vnd.ms-powerpoint")
        mimes.Add(".ppt", "application/vnd.ms-powerpoint")
        mimes.Add(".prf", "application/pics-rules")
        mimes.Add(".ps", "application/postscript")
        mimes.Add(".pub", "application/x-mspublisher")
        mimes.Add(".qt", "video/quicktime")
        mimes.Add(".ra", "audio/x-pn-realaudio")
        mimes.Add(".ram", "audio/x-pn-realaudio")
        mimes.Add(".ras", "image/x-cmu-raster")
        mimes.Add(".rgb", "image/x-rgb")
        mimes.Add(".rmi", "audio/mid")
        mimes.Add(".roff", "application/x-troff")
        mimes.Add(".rtf", "application/rtf")
        mimes.Add(".rtx", "text/richtext")
        mimes.Add(".scd", "application/x-msschedule")
        mimes.Add(".sct", "text/scriptlet")
        mimes.Add(".sh", "application/x-sh")
        mimes.Add(".shar", "application/x-shar")
        mimes.Add(".sit", "application/x-stuffit")
        mimes.Add(".snd", "audio/basic")
        mimes.Add(".spc", "application/x-pkcs7-certificates")
        mimes.Add(".spl", "application/futuresplash")
        mimes.Add(".src", "application/x-wais-source")
        mimes.Add(".sst", "application/vnd.ms-pkicertstore")
        mimes.Add(".stl", "application/vnd.ms-pkistl")
        mimes.Add(".stm", "text/html")
        mimes.Add(".svg", "image/svg+xml")
        mimes.Add(".sv4cpio", "application/x-sv4cpio")
        mimes.Add(".sv4crc", "application/x-sv4crc")
        mimes.Add(".swf", "application/x-shockwave-flash")
        mimes.Add(".t", "application/x-troff")
        mimes.Add(".tar", "application/x-tar")
        mimes.Add(".tcl", "application/x-tcl")
        mimes.Add(".tex", "application/x-tex")
        mimes.Add(".texi", "application/x-texinfo")
        mimes.Add(".texinfo", "application/x-texinfo")
        mimes.Add(".tgz", "application/x-compressed")
        mimes.Add(".tif", "image/tiff")
        mimes.Add(".tiff", "image/tiff")
        mimes.Add(".tr", "application/x-troff")
        mimes.Add(".trm", "application/x-msterminal")
        mimes.Add(".tsv", "text/tab-separated-values")
        mimes.Add(".txt", "text/plain")
        mimes.Add(".uls", "text/iuls")
        mimes.Add(".ustar", "application/x-ustar")
        mimes.Add(".vcf", "text/x-vcard")
        mimes.Add(".vrml", "x-world/x-vrml")
        mimes.Add(".wav", "audio/x-wav")
        mimes.Add(".wcm", "application/vnd.ms-works")
        mimes.Add(".wdb", "application/vnd.ms-works")
        mimes.Add(".wks", "application/vnd.ms-works")
        mimes.Add(".wmf", "application/x-msmetafile")
        mimes.Add(".wps", "application/vnd.ms-works")
        mimes.Add(".wri", "application/x-mswrite")
        mimes.Add(".wrl", "x-world/x-vrml")
        mimes.Add(".wrz", "x-world/x-vrml")
        mimes.Add(".xaf", "x-world/x-vrml")
        mimes.Add(".xbm", "image/x-xbitmap")
        mimes.Add(".xla", "application/vnd.ms-excel")
        mimes.Add(".xlc", "application/vnd.ms-excel")
        mimes.Add(".xlm", "application/vnd.ms-excel")
        mimes.Add(".xls", "application/vnd.ms-excel")
        mimes.Add(".xlt", "application/vnd.ms-excel")
        mimes.Add(".xlw", "application/vnd.ms-excel")
        mimes.Add(".xof", "x-world/x-vrml")
        mimes.Add(".xpm", "image/x-xpixmap")
        mimes.Add(".xwd", "image/x-xwindowdump")
        mimes.Add(".z", "application/x-compress")
        mimes.Add(".zip", "application/zip")
        Dim obj As String = ""
        ' Keys include the leading dot, matching Path.GetExtension output. Unknown or empty
        ' extensions fall through to the generic binary type.
        If mimes.TryGetValue(extension, obj) Then
            Return obj
        End If
        Return "application/octet-stream"
    End Function

    ''' <summary>
    ''' These values are ORed into the SHGetFileInfo flags. The large size is zero, so choosing it
    ''' simply adds no size flag.
    ''' </summary>
    Private Enum IconSize
        SHGFI_LARGEICON = &H0
        SHGFI_SMALLICON = &H1
    End Enum

    ''' <summary>
    ''' Any existing connection to the path is cancelled first, because Windows refuses a second
    ''' connection to the same server under different credentials. The cancel's result is ignored;
    ''' the Try only guards against managed exceptions from the call.
    ''' </summary>
    Private Sub CreateCredential(ByVal UNCPath As String, ByVal strUsername As String, ByVal strPassword As String)
        Try
            'Disconnect mapped drive
            WNetCancelConnection2(UNCPath, 0, ForceDisconnect)
        Catch ex As Exception
        End Try
        Dim nr As NETRESOURCE
        Dim WINAPI_Value As Integer
        Try
            'Create the Credential object based on the API doc
            nr = New NETRESOURCE
            nr.lpRemoteName = UNCPath
            ' Empty strings become Nothing, so the API receives NULL and falls back to the default
            ' credentials of the running identity.
            If strUsername = "" Then strUsername = Nothing
            If strPassword = "" Then strPassword = Nothing
            ' Only the remote name and the disk type are set. With no local name, no drive letter
            ' is mapped; the connection just authenticates the UNC path for the directory calls
            ' that follow.
            nr.dwType = RESOURCETYPE_DISK
            WINAPI_Value = CType(WNetAddConnection2(nr, strPassword, strUsername, 0), Integer)
            'Success?
            If WINAPI_Value <> 0 Then
                ' Any non-zero return is turned into the system message text and shown together
                ' with the code and the path. Loading the tree still goes on, and the directory
                ' read may then fail on its own.
                lblMessage.Text &= "Connection Error: " + New Win32Exception(WINAPI_Value).Message + " - " + WINAPI_Value.ToString() + "<br />" + UNCPath + "<br />"
            End If
        Catch ex As Exception
            lblMessage.Text &= "Connection Error: " + ex.Message + "<br />" + UNCPath + "<br />"
        End Try
    End Sub

#Region "License Management"
    ''' <summary>
    ''' The registry path parts are set, then two passphrases are tried in order and the first
    ''' success wins. Any exception yields False.
    ''' </summary>
    Private Function CheckDaemonLicense() As Boolean
        Try
            Company = "BRANEREX"
            LicenseHive = "UserLicense"
            ApplicationDATA = "LICENSE_PASSPHRASE_1_PLACEHOLDER"
            If CheckLicense() Then Return True
            ApplicationDATA = "LICENSE_PASSPHRASE_2_PLACEHOLDER"
            Return CheckLicense()
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Four values are read from one registry key under the current user, meaning the identity the
    ''' web process runs as. Each is decrypted with the passphrase plus the upper-cased machine
    ''' name, so a license only decrypts on the machine it was made for. Any failure on the way,
    ''' including missing values or a bad date, ends in False.
    ''' </summary>
    Friend Function CheckLicense() As Boolean
        Try
            Dim strLiceEDSN As String
            Dim strLiceECustomer As String
            Dim strLiceEDate As String
            Dim strLiceEReg As String
            Dim Days As Long
            Dim CPUID As String = SystemInformation.ComputerName.ToUpper
            strLiceEDSN = DoDecrypt(CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\" & Company & "\" & LicenseHive & "\" & ApplicationID, "Licensee", ""), String), ApplicationDATA & CPUID)
            strLiceECustomer = DoDecrypt(CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\" & Company & "\" & LicenseHive & "\" & ApplicationID, "Customer", ""), String), ApplicationDATA & CPUID)
            strLiceEDate = DoDecrypt(CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\" & Company & "\" & LicenseHive & "\" & ApplicationID, "Passport", ""), String), ApplicationDATA & CPUID)
            strLiceEReg = DoDecrypt(CType(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\" & Company & "\" & LicenseHive & "\" & ApplicationID, "GrantKey", ""), String), ApplicationDATA & CPUID)
            ' Licensee, Customer and GrantKey are required; the Passport date may be empty.
            If strLiceEDSN = "" Or strLiceECustomer = "" Or strLiceEReg = "" Then
                'License not found
                CheckLicense = False
                Exit Function
            End If
            ' The check string joins machine name, licensee, customer and date with markers, for
            ' example "WEB01[isbob]L[isbob]C[isbob]" for an empty date. Its encryption under the
            ' same key must equal the decrypted GrantKey text.
            If Calculate(CPUID & "[isbob]" & strLiceEDSN & "[isbob]" & strLiceECustomer & "[isbob]" & strLiceEDate, strLiceEReg, ApplicationDATA & CPUID) Then
                'Validate values
                If strLiceEDate = "" Then
                    'No date present so never expires
                    CheckLicense = True
                    Exit Function
                End If
                ' The date must be exactly MM/dd/yyyy, or parsing throws and the Catch returns
                ' False. DateDiff counts day boundaries from today, so an expiry 58 days ahead
                ' passes, while one 66 days ahead or one yesterday fails.
                Days = DateDiff(DateInterval.Day, Date.Now, DateTime.ParseExact(strLiceEDate, "MM/dd/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo))
                If Days > 65 Or Days < 0 Then
                    CheckLicense = False
                    Exit Function
                End If
                CheckLicense = True
            Else
                CheckLicense = False
            End If
        Catch ex As Exception
            CheckLicense = False
        End Try
    End Function

    ''' <summary>
    ''' psEncrypt returns an empty string on failure, which could equal an empty strReg;
    ''' CheckLicense rejects an empty GrantKey before calling here.
    ''' </summary>
    Private Function Calculate(ByVal strData As String, ByVal strReg As String, ByVal strKey As String) As Boolean
        Try
            If psEncrypt(strData, strKey) = strReg Then
                Calculate = True
            Else
                Calculate = False
            End If
        Catch ex As Exception
            Calculate = False
        End Try
    End Function

    ''' <summary>
    ''' The TripleDES key is the MD5 hash of the ASCII key text, and the IV is the fixed lbtVector,
    ''' so the same input and key always give the same Base64 output. That determinism is what lets
    ''' Calculate compare outputs. ASCII encoding turns non-ASCII characters into "?".
    ''' </summary>
    Function psEncrypt(ByVal sInputVal As String, ByVal lscryptoKey As String) As String
        Dim DES As New TripleDESCryptoServiceProvider
        Dim MD5 As New MD5CryptoServiceProvider
        Dim byteInput() As Byte

        Try
            byteInput = Encoding.ASCII.GetBytes(sInputVal)
            DES.Key = MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(lscryptoKey))
            DES.IV = lbtVector
            sInputVal = Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(byteInput, 0, byteInput.Length))
            psEncrypt = sInputVal
        Catch
            psEncrypt = ""
        Finally
            DES.Clear()
            MD5.Clear()
            DES = Nothing
            MD5 = Nothing
        End Try

    End Function

    ''' <summary>
    ''' This only forwards to DecryptString128Bit; ByRef is not used to change the caller's value.
    ''' </summary>
    Private Function DoDecrypt(ByRef Data As String, ByVal strKey As String) As String
        'Decryption function - reversible
        DoDecrypt = DecryptString128Bit(Data, strKey)
    End Function

    ''' <summary>
    ''' Rijndael with its default 128-bit block decrypts the Base64 input. The key text is cut or
    ''' padded to 32 characters and converted with the system default encoding, and the 16-byte IV
    ''' is fixed. Errors in setup and in decryption are swallowed.
    ''' </summary>
    Friend Function DecryptString128Bit(
    ByVal vstrStringToBeDecrypted As String,
    ByVal vstrDecryptionKey As String) As String

        Dim bytDataToBeDecrypted As Byte()
        Dim bytDecryptionKey As Byte()
        Dim bytDecrypted As Byte() = Nothing
        Dim strResult As String
        Dim intLength As Integer
        Dim intRemaining As Integer
        Dim stmInput As CryptoStream
        Dim mencTarget As IO.MemoryStream
        Dim bytIV() As Byte = New Byte(15) {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
        Dim rjbCipher As New RijndaelManaged()  ' 128 Bit block length

        mencTarget = Nothing
        bytDecryptionKey = Nothing

        Try
            bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)

            ' For example, a 40-character key keeps its first 32 characters, and a 20-character
            ' key gets 12 "x" characters appended.
            intLength = Len(vstrDecryptionKey)
            If intLength >= 32 Then
                vstrDecryptionKey = Left(vstrDecryptionKey, 32)
            Else
                intLength = Len(vstrDecryptionKey)
                intRemaining = 32 - intLength
                vstrDecryptionKey = vstrDecryptionKey & StrDup(intRemaining, "x")
            End If
            bytDecryptionKey = System.Text.Encoding.Default.GetBytes(vstrDecryptionKey.ToCharArray())

            ' ReDim with the input length as the upper bound gives one spare byte. Plaintext is
            ' never longer than the ciphertext, so unused bytes stay zero and are removed by
            ' StripNullCharacters.
            ReDim bytDecrypted(bytDataToBeDecrypted.Length)

            mencTarget = New IO.MemoryStream(bytDataToBeDecrypted)
        Catch ex As Exception

        End Try
        Try
            stmInput = New CryptoStream(mencTarget,
                rjbCipher.CreateDecryptor(bytDecryptionKey, bytIV),
                CryptoStreamMode.Read)

            'The output is saved in "bytDecrypted".
            stmInput.Read(bytDecrypted, 0, bytDecrypted.Length)
            stmInput.FlushFinalBlock()

            mencTarget.Close()
            stmInput.Close()
        Catch ex As Exception

        End Try

        ' This lies outside both Try blocks, so a Nothing buffer left by a failed Base64 decode
        ' throws to the caller; CheckLicense catches that and returns False.
        strResult = StripNullCharacters(System.Text.Encoding.Default.GetString(bytDecrypted))

        Return strResult

    End Function

    ''' <summary>
    ''' Each pass searches the unchanged input from the last found position and cuts one character
    ''' at that position from the result. For example, "ab" followed by three NULs finds position 3
    ''' three times, leaves "ab", and stops because 3 exceeds its length of 2. Input with no NUL is
    ''' returned as is.
    ''' </summary>
    Private Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String

        Dim intPosition As Integer
        Dim strResult As String

        Try
            'get the position of the first null character (if any)
            intPosition = 1
            strResult = vstrStringWithNulls

            Do While intPosition > 0
                intPosition = InStr(intPosition, vstrStringWithNulls, vbNullChar)

                If intPosition > 0 Then
                    strResult = Left$(strResult, intPosition - 1) & Right$(strResult, Len(strResult) - intPosition)
                End If


                If intPosition > strResult.Length Then
                    Exit Do
                End If
            Loop

            Return strResult
        Catch ex As Exception
            Return vstrStringWithNulls
        End Try
    End Function
#End Region

    ''' <summary>
    ''' The fields follow the Win32 NETRESOURCE order in sequential layout, so the ByRef parameter
    ''' passes a matching structure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public lpLocalName As String
        Public lpRemoteName As String
        Public lpComment As String
        Public lpProvider As String
    End Structure

    ''' <summary>
    ''' The shell is asked for the icon of an extension alone, not of a real file. The icon is
    ''' copied to a bitmap and its handle destroyed. A failed lookup lands in the Catch and returns
    ''' Nothing, which callers treat as having no icon.
    ''' </summary>
    Private Function GetFileIcon(
ByVal fileExt As String,
Optional ByVal ICOsize As IconSize = IconSize.SHGFI_SMALLICON
) As Bitmap

        Try
            Dim myImage As Bitmap
            Dim fi As New SHFILEINFO
            ' The strings are filled to the SizeConst lengths so the marshaled buffers have the
            ' sizes declared on SHFILEINFO.
            fi.szDisplayName = New String(Chr(0), MAX_PATH)
            fi.szTypeName = New String(Chr(0), 80)

            SHGetFileInfo(
                    "." + fileExt, FILE_ATTRIBUTE_NORMAL,
                    fi, Marshal.SizeOf(fi),
                    SHGFI_ICON Or CInt(ICOsize) Or SHGFI_USEFILEATTRIBUTES
                    )

            ' ToBitmap creates an independent bitmap, which is why the icon handle can be
            ' destroyed on the next line.
            myImage = System.Drawing.Icon.FromHandle(fi.hIcon).ToBitmap
            DestroyIcon(fi.hIcon)
            GetFileIcon = myImage
        Catch ex As Exception
            GetFileIcon = Nothing
        End Try

    End Function

    ''' <summary>
    ''' The field order and the fixed string sizes, MAX_PATH and 80, mirror the Win32 structure, so
    ''' Marshal.SizeOf gives the size passed as cbFileInfo.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)>
        Public szDisplayName As String

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)>
        Public szTypeName As String
    End Structure

End Class
