Imports System.IO
Imports System.Windows.Forms
Imports TalleTro
Imports Xunit

''' <summary>
''' The manager's jobs on a configuration, through its own code: the main form loaded as at start
''' (free mode: no registration data), a configuration file the test writes, opened as the
''' daemon page opens it (Reload), edited as the menus and the diagram do it, saved (MainSave) and
''' opened again.
''' </summary>
Public Class ManagerTests

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return Manager.MainForm
        End Get
    End Property

    ''' <summary>Writes a configuration for daemon 1 (a header, the given DATABASES lines, otherwise empty sections) and opens it.</summary>
    Friend Shared Sub OpenNewConfiguration(Optional databases As String = "")
        gInifile = Path.Combine(Manager.InstallDir, "Config", gInfo.ServiceName & "1.ini")
        File.WriteAllText(gInifile, "; CFGV2 " & Now.ToString("dd-MMM-yyyy HH:mm:ss") & vbCrLf & "[CONFIGURATION]" & vbCrLf & "FileScanTitle=Test" & vbCrLf & vbCrLf & "[DATABASES]" & vbCrLf & databases & vbCrLf & "[GROUPS]" & vbCrLf, Text.Encoding.Default)
        dInstance = "1"
        gDocument.Reset()
        Reload()
    End Sub

    Friend Shared Function FindWorkflow(name As String) As clsWorkflow
        Return gWorkflows.Cast(Of clsWorkflow).FirstOrDefault(Function(w) w.Name = name)
    End Function

    ''' <summary>A new workflow, named in the input dialog and accepted in its properties, as the menu makes it.</summary>
    Friend Shared Function NewWorkflow(name As String) As clsWorkflow
        Manager.Expect("frmInput", Sub(f) Manager.Fill(f, "txtData", name))
        Manager.Expect("frmProperties", Sub(f) Manager.Fill(f))
        WorkflowNew("")
        Dim flow As clsWorkflow = FindWorkflow(name)
        Assert.True(flow IsNot Nothing, String.Join(" | ", Manager.MessageCaptions))
        Return flow
    End Function

    ''' <summary>Drops a command from the library on the diagram, as a drag from the command tree does.</summary>
    Friend Shared Function DropCommand(command As String) As IconNode
        Dim node As TreeNode = Main.tvCommandList.Nodes(0).Nodes.Cast(Of TreeNode).SelectMany(Function(c) c.Nodes.Cast(Of TreeNode)).First(Function(n) n.Text = command)
        Dim p As Drawing.Point = Main.dvWorkflow.PointToScreen(New Drawing.Point(200, 150))
        Manager.Raise("dvWorkflow_DragDrop", New DragEventArgs(New DataObject(node), 0, p.X, p.Y, DragDropEffects.Copy, DragDropEffects.Copy))
        Return Main.diaWorkflow.Nodes.OfType(Of IconNode).Last(Function(n) n.Command = command)
    End Function

    <Fact>
    Public Sub StartsInFreeModeWithTheLibraryLoaded()
        Manager.Run(Sub()
                        ' No registration data: the database commands are unlocked (DBO) and the
                        ' library holds the built-in commands and the plugins' ones.
                        Dim shown As String = String.Join(" | ", Manager.MessageCaptions)
                        Assert.True(gInfo.DBO, shown)
                        Assert.True(gPlugins.Contains("QUERYDATABASE"), shown)
                        Assert.True(gPlugins.Contains("LOGMESSAGE"), shown)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AWorkflowWithAnEditedCommandIsSavedAndFoundAgain()
        Manager.Run(Sub()
                        OpenNewConfiguration()

                        Dim flow As clsWorkflow = NewWorkflow("Nightly")
                        Assert.Same(flow, gSelectedWorkflow)
                        Dim placed As IconNode = DropCommand("LogMessage")

                        ' The view draws it with its name below its icon, the node as wide as the name:
                        ' the view painted with and without it differs across the node's lowest quarter.
                        Main.diaWorkflow.Selection.Clear()
                        Dim paint As Func(Of Boolean, Drawing.Bitmap) = Function(visible)
                                                                          placed.Visible = visible
                                                                          Dim b As New Drawing.Bitmap(2000, 1000)
                                                                          Using g As Drawing.Graphics = Drawing.Graphics.FromImage(b)
                                                                              GetType(Control).GetMethod("OnPaint", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main.dvWorkflow, New Object() {New PaintEventArgs(g, New Drawing.Rectangle(0, 0, 2000, 1000))})
                                                                          End Using
                                                                          Return b
                                                                      End Function
                        Dim without As Drawing.Bitmap = paint(False), drawn As Drawing.Bitmap = paint(True)
                        Dim tl As Drawing.Point = Main.dvWorkflow.DocToClient(placed.Bounds.Location), br As Drawing.Point = Main.dvWorkflow.DocToClient(New Drawing.PointF(placed.Bounds.Right, placed.Bounds.Bottom))
                        Dim textColumns As List(Of Integer) = Enumerable.Range(tl.X, br.X - tl.X).Where(Function(x) Enumerable.Range(br.Y - (br.Y - tl.Y) \ 4, (br.Y - tl.Y) \ 4).Any(Function(y) drawn.GetPixel(x, y) <> without.GetPixel(x, y))).ToList()
                        Assert.NotEmpty(textColumns)
                        Assert.True(textColumns.Last - textColumns.First > (br.X - tl.X) / 2, $"name across {textColumns.Last - textColumns.First} of {br.X - tl.X} pixels")

                        ' Its Properties dialog is the plugin's own form.
                        Manager.Expect("frmCommandLogMessage", Sub(f) Manager.Fill(f, "txtMessage", "Nightly run started"))
                        Manager.Raise("diaWorkflow_NodeDoubleClicked", New MindFusion.Diagramming.NodeEventArgs(placed))
                        Assert.Contains("Nightly run started", placed.CommandData)

                        SaveDiagram()
                        MainSave(False, True, False, True, False)

                        OpenNewConfiguration_Reopen()
                        Dim again As clsWorkflow = FindWorkflow("Nightly")
                        Assert.NotNull(again)
                        Assert.Equal(1, again.CommandsCounter)
                        Assert.Equal("LogMessage", again.Commands(1).Command)
                        Assert.Contains("Nightly run started", again.Commands(1).Data)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AVariableAddedIsSavedAndFoundAgain()
        Manager.Run(Sub()
                        ' As in the window shown: the grid has its handle, so Mono's grid moves its
                        ' current cell as the rows come.
                        Assert.NotEqual(IntPtr.Zero, Main.gridVariables.Handle)
                        OpenNewConfiguration()

                        ' Mono's grid enters its new row (no name in it yet) as it takes the rows.
                        Manager.Raise("gridVariables_CellEnter", New DataGridViewCellEventArgs(0, Main.gridVariables.Rows.Count - 1))
                        Manager.Expect("frmAddVariable", Sub(f) Manager.Fill(f, "txtName", "Customer", "txtValue", "Acme", "cmbGroup", "DEFAULT"))
                        AddVariable_Click(Nothing, EventArgs.Empty)
                        Assert.Equal("Acme", CType(gVariables("Customer"), clsVariable).varValue)

                        MainSave(False, True, False, True, False)
                        OpenNewConfiguration_Reopen()

                        Dim again As clsVariable = gVariables.Cast(Of clsVariable).FirstOrDefault(Function(v) v.varName = "Customer")
                        Assert.True(again IsNot Nothing, String.Join(" | ", Manager.MessageCaptions))
                        Assert.Equal("Acme", again.varValue)
                        Assert.Equal("DEFAULT", again.varGroup)
                        ' The grid shows it once, with no row without a name besides its new row.
                        Assert.Equal({"Customer"}, Main.gridVariables.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                    End Sub)
    End Sub

    <Fact>
    Public Sub TheSharedVariablesNewRowIsEntered()
        Manager.Run(Sub()
                        Assert.NotEqual(IntPtr.Zero, Main.gridSharedVariables.Handle)
                        OpenNewConfiguration()

                        ' The user enters the name cell of the grid's new row (no name in it yet):
                        ' no unhandled error.
                        Manager.Raise("gridSharedVariables_CellEnter", New DataGridViewCellEventArgs(0, Main.gridSharedVariables.NewRowIndex))
                    End Sub)
    End Sub

    ''' <summary>
    ''' A ForkWorkflow that names a workflow that exists passes; one that names none stops the
    ''' validation at that command with its problem shown (Fix returns False).
    ''' </summary>
    <Fact>
    Public Sub ValidationStopsAtAForkToAMissingWorkflow()
        Manager.Run(Sub()
                        OpenNewConfiguration()
                        Dim target As New clsWorkflow With {.Name = "Target", .Enabled = enumEnabled.eEnabled}
                        gWorkflows.Add(target, target.Index)
                        Dim caller As New clsWorkflow With {.Name = "Caller", .Enabled = enumEnabled.eEnabled, .CommandsCounter = 1}
                        ReDim caller.Commands(1)
                        caller.Commands(1).Command = "ForkWorkflow"
                        caller.Commands(1).iTag = 1
                        caller.Commands(1).Data = "Target" & MASTER_SEP_5
                        gWorkflows.Add(caller, caller.Index)
                        Dim toCheck As New Collection From {caller}

                        Assert.True(ValidateWorkflows(True, toCheck))

                        caller.Commands(1).Data = "Ghost" & MASTER_SEP_5
                        Dim problem As String = "", command As String = ""
                        Manager.Expect("frmValidate", Sub(f)
                                                          problem = f.Controls.Find("lblProblem", True)(0).Text
                                                          command = f.Controls.Find("lblCommand", True)(0).Text
                                                          CType(f.Controls.Find("cmdFix", True)(0), Button).PerformClick()
                                                      End Sub)
                        Assert.False(ValidateWorkflows(True, toCheck))
                        Assert.Equal("ForkWorkflow", command)
                        Assert.Contains("Ghost", problem)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The triggers of a workflow are checked also when it has no commands: an undefined variable in
    ''' one stops the validation at that trigger with its problem shown (Fix returns False).
    ''' </summary>
    <Fact>
    Public Sub ValidationStopsAtAnUndefinedVariableInATrigger()
        Manager.Run(Sub()
                        OpenNewConfiguration()
                        Dim watched As New clsWorkflow With {.Name = "Watched", .Enabled = enumEnabled.eEnabled}
                        ReDim watched.Triggers(0)
                        watched.Triggers(0).Trigger = "FTP"
                        watched.Triggers(0).Label = "Inbox"
                        watched.Triggers(0).Data = "<Ghost>" & MASTER_SEP_5
                        gWorkflows.Add(watched, watched.Index)

                        Dim problem As String = "", trigger As String = ""
                        Manager.Expect("frmValidate", Sub(f)
                                                          problem = f.Controls.Find("lblProblem", True)(0).Text
                                                          trigger = f.Controls.Find("lblCommand", True)(0).Text
                                                          CType(f.Controls.Find("cmdFix", True)(0), Button).PerformClick()
                                                      End Sub)
                        Assert.False(ValidateWorkflows(True, New Collection From {watched}))
                        Assert.Equal("Inbox", trigger)
                        Assert.Contains("<Ghost>", problem)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Renaming a variable renames its tag in a trigger's data of two lines and keeps the other
    ''' line (UpdateVariables, as the variables grid calls it).
    ''' </summary>
    <Fact>
    Public Sub RenamingAVariableKeepsTheOtherLinesOfATrigger()
        Manager.Run(Sub()
                        OpenNewConfiguration()
                        Dim watched As New clsWorkflow With {.Name = "Watched", .Enabled = enumEnabled.eEnabled}
                        ReDim watched.Triggers(0)
                        watched.Triggers(0).Trigger = "Query"
                        watched.Triggers(0).Data = "Orders of" & vbCrLf & "<Customer>"
                        gWorkflows.Add(watched, watched.Index)

                        UpdateVariables("Customer", "Client", UserDefType.optLocal)
                        Assert.Equal("Orders of" & vbCrLf & "<Client>", watched.Triggers(0).Data)
                    End Sub)
    End Sub

    ''' <summary>A new workflow given the name of one that exists is refused and its name asked for again.</summary>
    <Fact>
    Public Sub ANewWorkflowNamedAsAnExistingOneIsAskedForAgain()
        Manager.Run(Sub()
                        OpenNewConfiguration()
                        NewWorkflow("Nightly")

                        Manager.Expect("frmInput", Sub(f) Manager.Fill(f, "txtData", "Nightly"))
                        Manager.Expect("frmInput", Sub(f) Manager.Fill(f, "txtData", "Weekly"))
                        Manager.Expect("frmProperties", Sub(f) Manager.Fill(f))
                        WorkflowNew("")
                        Assert.True(FindWorkflow("Weekly") IsNot Nothing, String.Join(" | ", Manager.MessageCaptions))
                        Assert.Equal(1, gWorkflows.Cast(Of clsWorkflow).Count(Function(w) w.Name = "Nightly"))
                    End Sub)
    End Sub

    ''' <summary>An Agent v3 configuration, imported as the import dialog does (ImportV6).</summary>
    <Fact>
    Public Sub AnOlderConfigurationIsImported()
        Manager.Run(Sub()
                        OpenNewConfiguration()
                        Dim oldFile As String = Path.Combine(Manager.InstallDir, "Config", "agent3.ini")
                        File.WriteAllText(oldFile, String.Join(vbCrLf,
                            "[CONFIGURATION]",
                            "FILESCANTITLE=Old Agent",
                            "GLOBALCONSTANT=C:\In",
                            "USERDEFINEDVARIABLE=<Customer>~Acme",
                            "",
                            "[Legacy]",
                            "DESCRIPTION=Imported flow",
                            "TRIGGER=TIME",
                            "INTERVAL=60",
                            "COMMAND=LogMessage]~[1]~[hello",
                            "",
                            ""), Text.Encoding.Default)

                        ImportV6(oldFile)

                        Dim legacy As clsWorkflow = FindWorkflow("Legacy")
                        Assert.True(legacy IsNot Nothing, String.Join(" | ", Manager.MessageCaptions))
                        Assert.Equal("Imported flow", legacy.Description)
                        Assert.Equal(1, legacy.CommandsCounter)
                        Assert.Equal("LogMessage", legacy.Commands(1).Command)
                        Assert.Equal("C:\In", CType(gVariables("GC1"), clsVariable).varValue)
                        Assert.Equal("Acme", CType(gVariables("Customer"), clsVariable).varValue)
                        Assert.Equal("Old Agent", gConfiguration.Title)
                    End Sub)
    End Sub

    ''' <summary>A JobTicket command of an Agent v3 configuration keeps each of its names next to its value.</summary>
    <Fact>
    Public Sub AnImportedJobTicketKeepsItsNamesAndValues()
        Manager.Run(Sub()
                        OpenNewConfiguration()
                        Dim oldFile As String = Path.Combine(Manager.InstallDir, "Config", "agent3ticket.ini")
                        File.WriteAllText(oldFile, String.Join(vbCrLf,
                            "[CONFIGURATION]",
                            "FILESCANTITLE=Old Agent",
                            "",
                            "[Tickets]",
                            "TRIGGER=TIME",
                            "INTERVAL=60",
                            "COMMAND=JobTicket]~[1]~[]~[C:\In\job.jdf]~[Customer)-(USER)-(Acme)|(Copies)-(USER)-(2)|(Paper)-(USER)-(A4)|(Color)-(USER)-(CMYK)|(Finish)-(USER)-(Matt]~[]~[]~[",
                            "",
                            ""), Text.Encoding.Default)

                        ImportV6(oldFile)

                        Dim tickets As clsWorkflow = FindWorkflow("Tickets")
                        Assert.True(tickets IsNot Nothing, String.Join(" | ", Manager.MessageCaptions))
                        Assert.Equal("JobTicket", tickets.Commands(1).Command)
                        Dim fields As String() = Split(tickets.Commands(1).Data, "]|[")
                        Assert.Equal({"Customer", "Acme", "Copies", "2", "Paper", "A4", "Color", "CMYK", "Finish", "Matt"}, fields.Skip(1).Take(10))
                    End Sub)
    End Sub

    ''' <summary>
    ''' A credential in the shared configuration written without its optional last fields (daemons,
    ''' remote control, enabled) is loaded, and so is what follows it.
    ''' </summary>
    <Fact>
    Public Sub ASharedCredentialWithoutItsOptionalFieldsIsLoaded()
        Manager.Run(Sub()
                        Dim sharedIni As String = Path.Combine(Manager.InstallDir, "Config", gInfo.SharedIni)
                        File.WriteAllText(sharedIni, String.Join(vbCrLf,
                            "; CFGV2 " & Now.ToString("dd-MMM-yyyy HH:mm:ss"),
                            "[CONFIGURATION]",
                            "CREDENTIAL=" & String.Join(MASTER_SEP_2, "\\files\scans", "S:", "scanner", "secret", "Scan share"),
                            "USERDEFINEDVARIABLE=" & String.Join(MASTER_SEP_2, "Site", "Berlin", "", "False", "Shared site"),
                            ""), Text.Encoding.Default)
                        Try
                            OpenNewConfiguration()
                            Dim shown As String = String.Join(" | ", Manager.MessageCaptions)
                            Dim credential As clsCredential = gCredentials.Cast(Of clsCredential).FirstOrDefault(Function(c) c.colUNCpath = "\\files\scans")
                            Assert.True(credential IsNot Nothing, shown)
                            Assert.Equal("Scan share", credential.colDescription)
                            Assert.True(gVariablesShared.Contains("Site"), shown)
                        Finally
                            File.Delete(sharedIni)
                        End Try
                    End Sub)
    End Sub

    ''' <summary>
    ''' Activation asks the licence server (here its stand-in on this machine, where the URL setting
    ''' points) for a licence; the refusal is shown and nothing is installed.
    ''' </summary>
    <Fact>
    Public Sub ActivationIsRefusedByTheLicenceServer()
        ' The server runs off the manager's thread (a service opened there would wait for it).
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim url As String = "127.0.0.1:" & CType(listener.LocalEndpoint, Net.IPEndPoint).Port & "/service/License.svc"
        listener.Stop()
        Dim host As ServiceModel.ServiceHost = MelvomexLicenseServer.MelvomexLicenseServer.Start("http://" & url)
        Try
            Manager.Run(Sub()
                            Dim savedUrl As String = gInfo.OnlineCheckURL
                            gInfo.OnlineCheckURL = url
                            Try
                                Manager.Expect("frmActivate", Sub(f)
                                                                  f.Controls.Find("txtName", True)(0).Text = "Jane Doe"
                                                                  f.Controls.Find("txtCompany", True)(0).Text = "Acme"
                                                                  Manager.Click(f.Controls.Find("cmdActivate", True)(0))
                                                                  Manager.Click(f.Controls.Find("cmdCancel", True)(0))
                                                              End Sub)
                                Using activate As New frmActivate
                                    Assert.Equal(DialogResult.Cancel, activate.ShowDialog(Main))
                                End Using
                                Assert.Contains(Manager.MessageCaptions, Function(m) m.StartsWith("Error Activating License: " & MelvomexLicenseServer.MelvomexLicenseServer.REFUSED))
                            Finally
                                gInfo.OnlineCheckURL = savedUrl
                            End Try
                        End Sub)
        Finally
            host.Close()
        End Try
    End Sub

    ''' <summary>Opens the saved file again (without writing a new one).</summary>
    Private Shared Sub OpenNewConfiguration_Reopen()
        gDocument.Reset()
        Reload()
    End Sub

End Class
