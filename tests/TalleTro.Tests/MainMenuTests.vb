Imports System.IO
Imports System.Windows.Forms
Imports MindFusion.Diagramming
Imports TalleTro
Imports Xunit

''' <summary>
''' The main window's menus on an open configuration, clicked as the user clicks them (their Click
''' events and the handlers joined to them).
''' </summary>
Public Class MainMenuTests

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return Manager.MainForm
        End Get
    End Property

    ''' <summary>A left-button drag on the workflow diagram, through the view's own mouse handling.</summary>
    Private Shared Sub Drag(origin As Drawing.PointF, destination As Drawing.PointF)
        Main.diaWorkflow.Selection.Clear()
        For Each e In {Tuple.Create("OnMouseDown", origin), Tuple.Create("OnMouseMove", destination), Tuple.Create("OnMouseUp", destination)}
            Dim p As Drawing.Point = Main.dvWorkflow.DocToClient(e.Item2)
            GetType(Control).GetMethod(e.Item1, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main.dvWorkflow, New Object() {New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0)})
        Next
    End Sub

    <Fact>
    Public Sub CommandsAreCopiedCutAndPastedOnTheDiagram()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        ManagerTests.NewWorkflow("Copies")
                        Dim placed As IconNode = ManagerTests.DropCommand("LogMessage")
                        Dim count As Func(Of Integer) = Function() Main.diaWorkflow.Nodes.OfType(Of IconNode).Count(Function(n) n.Command = "LogMessage")
                        ' Param1 (on pool nodes the autostart flag) goes with the copy.
                        placed.Param1 = "1"

                        ' A right click on a command opens the diagram menu for it; its selection enables
                        ' Cut and Copy while the diagram has the focus (UpdateEditMenu), as in the window shown.
                        Manager.Raise("diaWorkflow_NodeClicked", New NodeEventArgs(placed, Drawing.PointF.Empty, MouseButtons.Right))
                        placed.Selected = True
                        Main.mnuWorkflowCopy.Enabled = True
                        Manager.Click(Main.mnuWorkflowCopy)
                        Manager.Click(Main.mnuWorkflowPaste)
                        Assert.Equal(2, count())

                        ' The pasted copy is the selection: cut it, then paste it back.
                        Dim copy As IconNode = Main.diaWorkflow.Selection.Items.OfType(Of IconNode).Single()
                        Assert.NotSame(placed, copy)
                        Assert.Equal("1", copy.Param1)
                        Main.mnuWorkflowCut.Enabled = True
                        Manager.Click(Main.mnuWorkflowCut)
                        Assert.Equal(1, count())
                        Manager.Click(Main.mnuWorkflowPaste)
                        Assert.Equal(2, count())

                        ' Links drawn with the mouse from command to command: a command takes one outgoing
                        ' link, a second one out of it is refused (frmMain's LinkCreating).
                        Dim pasted As IconNode = Main.diaWorkflow.Selection.Items.OfType(Of IconNode).Single()
                        Dim third As IconNode = ManagerTests.DropCommand("LogMessage")
                        placed.Move(10, 10) : pasted.Move(10, 60) : third.Move(60, 60)
                        Drag(placed.Center, pasted.Center)
                        Drag(placed.Center, third.Center)
                        Assert.Same(pasted, placed.OutgoingLinks.Single().Destination)
                        Assert.DoesNotContain(Manager.MessageCaptions, Function(m) m.StartsWith("diaWorkflow_LinkCreating"))
                    End Sub)
    End Sub

    ''' <summary>
    ''' On a saved workflow opened again (its commands read from the file, one with no tooltip), a
    ''' drag on empty canvas with the toolbar's comment toggle on draws a comment box; with it off
    ''' again, a drag from command to command links them.
    ''' </summary>
    <Fact>
    Public Sub ACommentBoxIsDrawnAndCommandsLinkedAfterIt()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        ManagerTests.NewWorkflow("Notes")
                        ManagerTests.DropCommand("LogMessage").Move(10, 10)
                        ManagerTests.DropCommand("AbortWorkflowTree").Move(10, 60)
                        SaveDiagram()
                        MainSave(False, True, False, True, False)
                        gDocument.Reset()
                        Reload()
                        Dim flow As clsWorkflow = ManagerTests.FindWorkflow("Notes")
                        SetWorkflow(flow.Index)
                        Dim first As IconNode = Main.diaWorkflow.Nodes.OfType(Of IconNode).First(Function(n) n.Command = "LogMessage"), second As IconNode = Main.diaWorkflow.Nodes.OfType(Of IconNode).First(Function(n) n.Command = "AbortWorkflowTree")
                        Dim number As Integer = flow.UpperIndex
                        Manager.Click(Main.tsWorkflowDrawCommentBoxes)
                        Try
                            Drag(New Drawing.PointF(80, 10), New Drawing.PointF(130, 30))
                        Finally
                            Manager.Click(Main.tsWorkflowDrawCommentBoxes)
                        End Try
                        Dim comment As ShapeNode = Main.diaWorkflow.Nodes.OfType(Of ShapeNode).Single()
                        Assert.Equal("Write comment here...", comment.Text)
                        Assert.Equal(number.ToString, comment.HyperLink)
                        Assert.True(Math.Abs(comment.Bounds.X - 80) < 1 AndAlso Math.Abs(comment.Bounds.Width - 50) < 1, comment.Bounds.ToString)

                        Drag(first.Center, second.Center)
                        Assert.Same(second, first.OutgoingLinks.Single().Destination)
                    End Sub)
    End Sub

    ''' <summary>Disable and enable all workflows; hiding leaves the disabled ones out of the list.</summary>
    <Fact>
    Public Sub WorkflowsAreDisabledEnabledAndHidden()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        Dim alpha As clsWorkflow = ManagerTests.NewWorkflow("Alpha")
                        Dim beta As clsWorkflow = ManagerTests.NewWorkflow("Beta")

                        Manager.Click(Main.mnuDisableWorkflows)
                        Assert.Equal(enumEnabled.eDisabled, alpha.Enabled)
                        Assert.Equal(enumEnabled.eDisabled, beta.Enabled)
                        Manager.Click(Main.mnuEnableWorkflows)
                        Assert.Equal(enumEnabled.eEnabled, alpha.Enabled)
                        Assert.Equal(enumEnabled.eEnabled, beta.Enabled)

                        Dim item As Func(Of clsWorkflow, ComponentOwl.BetterListView.BetterListViewItem) =
                            Function(w) Main.myView.Items.Cast(Of ComponentOwl.BetterListView.BetterListViewItem).Single(Function(i) SelectWorkflow(i.Tag.ToString) Is w)
                        alpha.Enabled = enumEnabled.eDisabled
                        Manager.Click(Main.mnuWorkflowsHide)
                        Try
                            Assert.True(Main.mnuWorkflowsHide.Checked)
                            Assert.False(item(alpha).Visible)
                            Assert.True(item(beta).Visible)
                        Finally
                            Manager.Click(Main.mnuWorkflowsHide)
                        End Try
                        Assert.True(item(alpha).Visible)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ThePropertyGridShowsPasswordsOnlyWhenAsked()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        ManagerTests.NewWorkflow("Secrets")
                        Dim placed As IconNode = ManagerTests.DropCommand("LogMessage")
                        placed.CommandData = "hello" & MASTER_SEP_5 & "s3cret_$PW$_"
                        Manager.Raise("diaWorkflow_NodeSelected", New NodeEventArgs(placed))
                        Assert.Equal({"hello", "{password}"}, Main.selectedProps.Settings)

                        Manager.Click(Main.mnuViewShowPasswords)
                        Try
                            Assert.Equal({"hello", "s3cret_$PW$_"}, Main.selectedProps.Settings)
                        Finally
                            Manager.Click(Main.mnuViewShowPasswords)
                        End Try
                        Assert.Equal({"hello", "{password}"}, Main.selectedProps.Settings)
                    End Sub)
    End Sub

    <Fact>
    Public Sub FindListsTheConfigurationThatMatches()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        Manager.Click(Main.mnuToolsFind)
                        Dim search As frmSearch = Global.TalleTro.My.MyProject.Forms.frmSearch
                        Try
                            Assert.True(search.Visible)
                            search.txtSearch.Text = "FileScanTitle=T.st"
                            Manager.Click(search.cmdFind)
                            Assert.Equal(gInifile, search.listResults.Items.Cast(Of ComponentOwl.BetterListView.BetterListViewItem).Single().Tag)

                            search.txtSearch.Text = "NoSuchSetting"
                            Manager.Click(search.cmdFind)
                            Assert.Empty(search.listResults.Items)
                        Finally
                            Manager.Click(search.cmdClose)
                        End Try
                    End Sub)
    End Sub

    ''' <summary>
    ''' The status refresh (timer, then its background pass): no daemon service runs here, so each
    ''' daemon shows as not running and the open daemon can be started, not stopped.
    ''' </summary>
    <Fact>
    Public Sub TheStatusRefreshShowsTheDaemonsStopped()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        Main.tsMainServiceStop.Enabled = True
                        Manager.Raise("tmrStatusRefresh_Tick", EventArgs.Empty)
                        Dim until As Date = Date.Now.AddSeconds(30)
                        Do Until Main.tmrStatusRefresh.Enabled OrElse Date.Now > until
                            Application.DoEvents()
                        Loop
                        Assert.Equal(Drawing.Color.Red, Main.statusDaemons.Items(0).BackColor)
                        Assert.Equal(Drawing.Color.Red, Main.statusDaemons.Items(gInfo.NumDaemons - 1).BackColor)
                        Assert.True(Main.tsMainServiceStart.Enabled)
                        Assert.Equal("Start Daemon", Main.tsMainServiceStart.ToolTipText)
                        Assert.False(Main.tsMainServiceStop.Enabled)

                        ' Options > Manage Services opens its window without an unhandled error.
                        Manager.Opens(Main.mnuOptionsManageServices, Function() Global.TalleTro.My.MyProject.Forms.frmManageServices)
                    End Sub)
    End Sub

    ''' <summary>"Save As (old format)": the configuration saved, and a copy with the old separators.</summary>
    <Fact>
    Public Sub SaveAsOldFormatWritesTheOldSeparators()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        ManagerTests.NewWorkflow("Legacy")
                        Dim placed As IconNode = ManagerTests.DropCommand("LogMessage")
                        placed.CommandData = "first" & MASTER_SEP_5 & "second"
                        SaveDiagram()

                        Dim target As String = Path.Combine(Manager.InstallDir, "Config", "old-format.ini")
                        File.Delete(target)
                        Manager.Expect("DialogForm", Sub(f) Manager.ChooseFile(f, target))
                        Manager.Click(Main.mnuFileSaveAsOld)

                        Assert.Contains("first|-2-|second", File.ReadAllText(gInifile, Text.Encoding.Default))
                        Dim old As String = File.ReadAllText(target, Text.Encoding.Default)
                        Assert.Contains("[Legacy]", old)
                        Assert.Contains("first]~[second", old)
                        Assert.DoesNotContain("|-2-|", old)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Options > Manage Databases, Rename: the handle is rewritten where another daemon's
    ''' configuration names it, and nowhere in the names that merely start with it.
    ''' </summary>
    <Fact>
    Public Sub RenamingADatabaseLeavesTheNamesThatStartWithIt()
        Manager.Run(Sub()
                        Dim preset As Func(Of String, String) = Function(name) "Database=" & String.Join(MASTER_SEP_6, {name, "MYSQL", "", "", "test", "test", "testdb", "30", "300", "", "127.0.0.1", "0", "0", "0"}) & vbCrLf
                        ManagerTests.OpenNewConfiguration(preset("sales") & preset("sales_eu") & preset("sales-eu"))
                        Dim other As String = Path.Combine(Manager.InstallDir, "Config", gInfo.ServiceName & "2.ini")
                        File.WriteAllText(other, "; CFGV2" & vbCrLf & "[Orders]" & vbCrLf & "command=QueryDatabase|sales|" & vbCrLf & "command=QueryDatabase|sales_eu|" & vbCrLf & "command=QueryDatabase|sales-eu|" & vbCrLf, Text.Encoding.Default)
                        Try
                            Manager.Expect("frmManageDatabases", Sub(f)
                                                                     Dim manage As frmManageDatabases = CType(f, frmManageDatabases)
                                                                     manage.listDatabases.Items.Cast(Of ComponentOwl.BetterListView.BetterListViewItem).First(Function(i) CStr(i.Tag) = "sales").Selected = True
                                                                     Manager.Expect("frmInput", Sub(i) Manager.Fill(i, "txtData", "revenue"))
                                                                     Manager.Click(manage.cmRename)
                                                                     Manager.Click(manage.cmdOk)
                                                                 End Sub)
                            Manager.Click(Main.mnuOptionsManageDatabases)

                            Dim written As String = File.ReadAllText(other, Text.Encoding.Default)
                            Assert.Contains("command=QueryDatabase|revenue|", written)
                            Assert.Contains("command=QueryDatabase|sales_eu|", written)
                            Assert.Contains("command=QueryDatabase|sales-eu|", written)
                            Assert.True(gDatabasePresets.Contains("revenue"), String.Join(" | ", Manager.MessageCaptions))
                        Finally
                            File.Delete(other)
                        End Try
                    End Sub)
    End Sub

    ''' <summary>Find in the command library moves on to the next command that matches.</summary>
    <Fact>
    Public Sub FindInTheCommandLibraryMovesOn()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        Main.tsPluginFind.Text = "workflow"
                        Manager.Click(Main.tsPluginDoFind)
                        Assert.Equal("AbortWorkflowTree", Main.tvCommandList.SelectedNode.Text)
                        Manager.Click(Main.tsPluginDoFind)
                        Assert.Equal("ForkWorkflow", Main.tvCommandList.SelectedNode.Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' File > Save to Daemon by an account logged on to the service without the save right or admin
    ''' rights: the daemon's configuration is not written.
    ''' </summary>
    <Fact>
    Public Sub SaveToDaemonWritesNothingForAnAccountWithoutTheSaveRight()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        Dim saved As String = gInifile
                        ManagerTests.NewWorkflow("NotAllowed")
                        gRemoteConnected = True
                        gActiveAccount = New clsUserRights With {.Username = "viewer", .Enabled = True, .AuthorizedDaemons = "1:"}
                        Try
                            Main.UpdateSave2Daemons()
                            Manager.Click(Main.mnuFileSave2Daemon.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Daemon #01"))
                        Finally
                            gRemoteConnected = False
                            gActiveAccount = Nothing
                        End Try
                        Assert.DoesNotContain("[NotAllowed]", File.ReadAllText(saved, Text.Encoding.Default))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Options > Manage Accounts, an account with a saved server chosen (its server grid then has no
    ''' selected row for a moment): no error box.
    ''' </summary>
    <Fact>
    Public Sub ManageAccountsShowsAnAccountWithASavedServerWithoutAnError()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        Dim accounts As String = Path.Combine(Application.StartupPath, "accounts.dat")
                        File.WriteAllText(accounts, EncryptString128Bit(String.Join(MASTER_SEP_7, {"check", "1", "ops", "", "", "1:", New String("0"c, 23), "LOCALHOST:1]#[1:]#[100000000000]##["}) & vbNewLine, GetMachineID), Text.Encoding.Default)
                        Try
                            Manager.Expect("frmAccounts", Sub(f)
                                                              CType(f, frmAccounts).listAccounts.SelectedIndex = 0
                                                              Manager.Click(CType(f, frmAccounts).cmdCancel)
                                                          End Sub)
                            Main.mnuOptionsManageAccounts.Enabled = True
                            Manager.Click(Main.mnuOptionsManageAccounts)
                            Assert.DoesNotContain(Manager.MessageCaptions, Function(m) m.StartsWith("SelectionChanged"))
                        Finally
                            File.Delete(accounts)
                        End Try
                    End Sub)
    End Sub

    ''' <summary>
    ''' Options > Manage Databases, Properties of an Oracle preset on the OLE DB driver (neither the
    ''' Microsoft nor the ODP box ticked), then OK: the preset keeps its driver.
    ''' </summary>
    <Fact>
    Public Sub AnOracleOleDbPresetKeepsItsDriverThroughItsProperties()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration("Database=" & String.Join(MASTER_SEP_6, {"orders", "ORACLE", "", "", "scott", "tiger", "ORCL", "30", "300", "", "", "0", "0", "0"}) & vbCrLf)
                        Manager.Expect("frmManageDatabases", Sub(f)
                                                                 Dim manage As frmManageDatabases = CType(f, frmManageDatabases)
                                                                 manage.listDatabases.Items.Cast(Of ComponentOwl.BetterListView.BetterListViewItem).First(Function(i) CStr(i.Tag) = "orders").Selected = True
                                                                 Manager.Expect("frmDatabaseProperties", Sub(p) Manager.Fill(p))
                                                                 Manager.Click(manage.cmProperties)
                                                                 Manager.Click(manage.cmdOk)
                                                             End Sub)
                        Manager.Click(Main.mnuOptionsManageDatabases)
                        Assert.Equal(DatabaseDriver.dbOracleOLEDB, CType(gDatabasePresets("orders"), clsDBpreset).dbDriver)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A command deleted between an OnCondition and the next command: the two are joined, and the
    ''' join, then the condition's only link, is its True branch.
    ''' </summary>
    <Fact>
    Public Sub DeletingTheCommandAfterAConditionJoinsItsTrueBranch()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        ManagerTests.NewWorkflow("Branches")
                        ' The library holds an OnCondition trigger too: the command is the one under Workflow.
                        Dim command As TreeNode = Main.tvCommandList.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(c) c.Text = "Workflow").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "OnCondition")
                        Dim p As Drawing.Point = Main.dvWorkflow.PointToScreen(New Drawing.Point(200, 150))
                        Manager.Raise("dvWorkflow_DragDrop", New DragEventArgs(New DataObject(command), 0, p.X, p.Y, DragDropEffects.Copy, DragDropEffects.Copy))
                        Dim condition As IconNode = Main.diaWorkflow.Nodes.OfType(Of IconNode).Single(Function(n) n.Command = "OnCondition")
                        Dim middle As IconNode = ManagerTests.DropCommand("LogMessage")
                        Dim last As IconNode = ManagerTests.DropCommand("LogMessage")
                        condition.Move(10, 10) : middle.Move(10, 60) : last.Move(10, 110)
                        Drag(condition.Center, middle.Center)
                        Drag(middle.Center, last.Center)
                        Assert.Equal("T", condition.OutgoingLinks.Single().HyperLink)

                        Main.diaWorkflow.Selection.Clear()
                        middle.Selected = True
                        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main.dvWorkflow, New Object() {New KeyEventArgs(Keys.Delete)})
                        For i As Integer = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
                        Dim join As DiagramLink = condition.OutgoingLinks.Single()
                        Assert.Same(last, join.Destination)
                        Assert.Equal("T", join.HyperLink)
                    End Sub)
    End Sub

End Class
