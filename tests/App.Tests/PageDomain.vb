Imports System.IO
Imports System.Reflection
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.SessionState

''' <summary>
''' Runs page code inside an ASP.NET application domain of a copy of the site (so Server.MapPath and
''' Session work), with a request and a session of its own; results come back as plain strings.
''' </summary>
Public Class PageDomain
    Inherits MarshalByRefObject

    ''' <summary>Copies the site (web.config and bin) with this assembly and starts its application domain.</summary>
    Public Shared Function Create() As PageDomain
        Dim site As String = Path.Combine(Path.GetTempPath(), "appsite_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(site, "bin"))
        Dim source As String = Path.Combine(AppSite.SourceDir, "site")
        File.Copy(Path.Combine(source, "web.config"), Path.Combine(site, "web.config"))
        For Each dll As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll")
            File.Copy(dll, Path.Combine(site, "bin", Path.GetFileName(dll)), True)
        Next
        Return CType(ApplicationHost.CreateApplicationHost(GetType(PageDomain), "/", site), PageDomain)
    End Function

    Private Shared Function NewPage(Of T As UI.Page)(ByVal pageName As String, ByVal session As IDictionary) As T
        Dim context As New HttpContext(New SimpleWorkerRequest(pageName, "", New StringWriter()))
        Dim state As New HttpSessionStateContainer("test", New SessionStateItemCollection(), New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False)
        SessionStateUtility.AddHttpSessionStateToContext(context, state)
        For Each key As Object In session.Keys
            context.Session(CStr(key)) = session(key)
        Next
        HttpContext.Current = context
        Return Activator.CreateInstance(Of T)()
    End Function

    Private Shared Sub SetField(ByVal page As Object, ByVal name As String, ByVal value As Object)
        page.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(page, value)
    End Sub

    Private Shared Function Invoke(ByVal page As Object, ByVal name As String, ParamArray args As Object()) As Object
        Return page.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(page, args)
    End Function

    Private Shared Sub Describe(ByVal nodes As UI.WebControls.TreeNodeCollection, ByVal indent As String, ByVal out As List(Of String))
        For Each node As ComponentArt.Web.UI.TreeViewNode In nodes
            out.Add(indent & node.Target & ":" & node.Text)
            Describe(node.Nodes, indent & "  ", out)
        Next
    End Sub

    ''' <summary>The file manager's tree of a folder for the given user: "Target:Name" per node, children indented.</summary>
    Public Function FileManagerTree(ByVal folder As String, ByVal userName As String) As String()
        Dim page As FileManager = NewPage(Of FileManager)("filemanager.aspx", New Hashtable From {{"username", userName}})
        Dim tree As New ComponentArt.Web.UI.TreeView
        SetField(page, "treeview1", tree)
        SetField(page, "lblMessage", New UI.WebControls.Label)
        Invoke(page, "PopulateTreeView", New DirectoryInfo(folder), Nothing)
        Dim out As New List(Of String)
        Describe(tree.Nodes, "", out)
        Return out.ToArray()
    End Function

    ''' <summary>The sub folders of a folder that the file manager offers the given user to upload into, once selected.</summary>
    Public Function FileManagerUploadFolders(ByVal folder As String, ByVal userName As String) As String()
        Dim page As FileManager = NewPage(Of FileManager)("filemanager.aspx", New Hashtable From {{"username", userName}, {"AllowUploads", "1"}})
        Dim tree As New ComponentArt.Web.UI.TreeView
        SetField(page, "treeview1", tree)
        SetField(page, "lblMessage", New UI.WebControls.Label)
        Dim upload As New UI.WebControls.Panel
        SetField(page, "PanelUpload", upload)
        SetField(page, "ibDownload", New UI.WebControls.ImageButton)
        SetField(page, "UpdatePanelUpload", New UI.UpdatePanel With {.UpdateMode = UI.UpdatePanelUpdateMode.Conditional})
        Invoke(page, "PopulateTreeView", New DirectoryInfo(folder), Nothing)
        Dim out As New List(Of String)
        For Each node As ComponentArt.Web.UI.TreeViewNode In tree.Nodes
            If node.Target <> "SubDir" Then Continue For
            Invoke(page, "treeview1_NodeSelected", tree, New ComponentArt.Web.UI.TreeViewNodeEventArgs(node))
            If upload.Visible Then out.Add(node.Text)
        Next
        Return out.ToArray()
    End Function

    ''' <summary>The admin page's account Save button after SetEnable(False) with no security group selected, as on
    ''' its first load and after an account is removed; the tab strip holds the Display and Variables tabs.</summary>
    Public Function AdminAccountSaveEnabledAfterDisable() As Boolean
        Dim page As Admin = NewPage(Of Admin)("admin.aspx", New Hashtable)
        For Each name As String In {"tabMain2", "listSecGroups", "chkEnable", "cmdAccountSave", "cmdAccountRemove", "cmdAccountChangePassword",
            "cmdClearFlowGroups", "cmdClearTickets", "cmdClearProcesMonitorServers", "listTickets", "listFlowGroups", "listProcesMonitorServers",
            "txtMonitorServers", "listPaymentAnalyze", "txtPaymentAnalyzeCompanies", "cmdClearPaymentAnalyze", "panelPrivileges",
            "panelLayoutConfiguration", "panelMonitor", "listDaemons", "cmdClearDaemons", "panelDaemons", "lblDaemons"}
            Dim control As PropertyInfo = GetType(Admin).GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic)
            control.SetValue(page, Activator.CreateInstance(control.PropertyType))
        Next
        Dim tabs As ComponentArt.Web.UI.TabStrip = CType(GetType(Admin).GetProperty("tabMain2", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page), ComponentArt.Web.UI.TabStrip)
        tabs.Tabs.Add(New ComponentArt.Web.UI.TabStripTab With {.Text = "Display"})
        tabs.Tabs.Add(New ComponentArt.Web.UI.TabStripTab With {.Text = "Variables"})
        Invoke(page, "SetEnable", False)
        Return CType(GetType(Admin).GetProperty("cmdAccountSave", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page), UI.WebControls.Button).Enabled
    End Function

    ''' <summary>The file manager's message after the user opens it (behind its licence check) on a folder, selects the
    ''' folder's file and, the file being deleted meanwhile, clicks download.</summary>
    Public Function FileManagerDownloadOfADeletedFile(ByVal folder As String) As String
        Dim page As FileManager = NewPage(Of FileManager)("filemanager.aspx", New Hashtable From {{"DaemonLicense", True}, {"LicenseBuild", 1},
            {"username", "alice"}, {"password", ""}, {"BaseFolder", folder}, {"AllowDownloads", "1"}})
        HttpContext.Current.User = New System.Security.Principal.GenericPrincipal(New System.Security.Principal.GenericIdentity("alice"), New String() {})
        Dim tree As New ComponentArt.Web.UI.TreeView
        SetField(page, "treeview1", tree)
        Dim message As New UI.WebControls.Label
        SetField(page, "lblMessage", message)
        SetField(page, "PanelUpload", New UI.WebControls.Panel)
        SetField(page, "ibDownload", New UI.WebControls.ImageButton)
        SetField(page, "UpdatePanelUpload", New UI.UpdatePanel With {.UpdateMode = UI.UpdatePanelUpdateMode.Conditional})
        SetField(page, "ajaxFileUpload1", New AjaxControlToolkit.AjaxFileUpload)
        SetField(page, "lblAllowedFiletypes", New UI.WebControls.Label)
        page.ProcessRequest(HttpContext.Current)
        tree.SelectedNode = CType(tree.Nodes(0).ChildNodes(0), ComponentArt.Web.UI.TreeViewNode)
        File.Delete(tree.SelectedNode.Value)
        Invoke(page, "ibDownload_Click", Nothing, Nothing)
        Return message.Text
    End Function

    ''' <summary>A ticket field after the Tickets page's update after submit: a text box whose ivalue fills it from a query
    ''' (with no database here that query fails); returns its text. The page is made without its constructor, whose
    ''' ApplicationID initialiser reads a hidden string.</summary>
    Public Function TicketsFieldAfterSubmit(ByVal ivalue As String) As String
        Dim page As Tickets = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Tickets)), Tickets)
        Dim form As New UI.UserControl, submit As New UI.WebControls.Button
        Dim field As New UI.WebControls.TextBox With {.ID = "fld_1", .Text = "old"}
        field.Attributes("itype") = "text"
        field.Attributes("ivalue") = ivalue
        submit.Attributes("NumOfFields") = "1"
        form.Controls.Add(submit)
        form.Controls.Add(field)
        SetField(page, "cmdSubmit", submit)
        Invoke(page, "UpdateAfterSubmit")
        Return field.Text
    End Function

    ''' <summary>The site config that the setup page's Save writes from the given template, with the given sign-in type.</summary>
    Public Function InstallSavedConfig(ByVal template As String, ByVal signIn As String) As String
        File.WriteAllText(Path.Combine(HttpRuntime.AppDomainAppPath, "web.template.config"), template)
        Dim page As Install = NewPage(Of Install)("install.aspx", New Hashtable)
        For Each control As FieldInfo In GetType(Install).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
            If GetType(UI.WebControls.WebControl).IsAssignableFrom(control.FieldType) Then control.SetValue(page, Activator.CreateInstance(control.FieldType))
        Next
        Dim optType As UI.WebControls.RadioButtonList = CType(GetType(Install).GetField("optType", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page), UI.WebControls.RadioButtonList)
        optType.Items.Add(New UI.WebControls.ListItem(signIn, signIn) With {.Selected = True})
        Invoke(page, "UpdateWebConfig")
        Return File.ReadAllText(Path.Combine(HttpRuntime.AppDomainAppPath, "web.config"))
    End Function

End Class
