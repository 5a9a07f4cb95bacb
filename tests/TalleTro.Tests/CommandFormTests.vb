Imports System.Windows.Forms
Imports TalleTro
Imports Xunit

''' <summary>
''' Command dialogs as EditCommand opens them for a command on the diagram: the data they return on
''' OK is what the engine reads (fields joined by MASTER_SEP_5, in its order).
''' </summary>
Public Class CommandFormTests

    ''' <summary>Fills the dialog's fields in order and presses OK.</summary>
    Private Shared Sub FillFields(f As Form, values As String())
        Dim fields As List(Of Control) = f.Controls.Cast(Of Control).Where(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox).ToList
        For i As Integer = 0 To values.Length - 1
            fields(i).Text = values(i)
        Next
        Manager.Fill(f)
    End Sub

    <Theory>
    <InlineData("CollectErrors", "EXPORT|/tmp/errors.csv|1|;")>
    <InlineData("StopDaemon", "other|3")>
    <InlineData("Tracking", "Orders|Intake|2|DONE|Job42|Checked")>
    <InlineData("TrackingAddGroup", "Orders|Order handling")>
    <InlineData("CloseHandle", "CUSTOMERS")>
    <InlineData("rsMoveTo", "CUSTOMERS|Name|Acme")>
    Public Sub TheCommandFormReturnsItsFieldsInTheEnginesOrder(command As String, fields As String)
        Manager.Run(Sub()
                        Dim values() As String = fields.Split("|"c)
                        Manager.Expect("frmCommand" & command, Sub(f) FillFields(f, values))
                        Assert.Equal(String.Join(MASTER_SEP_5, values), EditCommand(command, ""))

                        ' Opened again on that data, the fields show it, and OK returns it unchanged.
                        Manager.Expect("frmCommand" & command, Sub(f) Manager.Fill(f))
                        Assert.Equal(String.Join(MASTER_SEP_5, values), EditCommand(command, String.Join(MASTER_SEP_5, values)))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Grid rows the user leaves partly empty: a tracking flow step left without a description keeps
    ''' the later steps, and a cell row with no type or value still returns on OK.
    ''' </summary>
    <Fact>
    Public Sub GridRowsLeftPartlyEmptyKeepTheRestOfTheData()
        Manager.Run(Sub()
                        Manager.Expect("frmCommandTrackingAddFlow", Sub(f)
                                                                        Dim form As frmCommandTrackingAddFlow = CType(f, frmCommandTrackingAddFlow)
                                                                        form.cmbFlowGroup.Text = "Orders"
                                                                        form.txtFlowName.Text = "Intake"
                                                                        form.cmbSteps.Text = "3"
                                                                        form.gridTrackingGroupSteps.Rows(0).Cells(1).Value = "Received"
                                                                        form.gridTrackingGroupSteps.Rows(2).Cells(1).Value = "Shipped"
                                                                        Manager.Click(form.cmdOk)
                                                                    End Sub)
                        Dim flow() As String = Split(EditCommand("TrackingAddFlow", ""), MASTER_SEP_5)
                        Assert.Equal({"Orders", "Intake", "", "3"}, flow.Take(4))
                        Assert.Equal("1" & MASTER_SEP_A & "Received]#[3" & MASTER_SEP_A & "Shipped]#[", flow(5))

                        Manager.Expect("frmCommandrsOutput2File", Sub(f)
                                                                      Dim form As frmCommandrsOutput2File = CType(f, frmCommandrsOutput2File)
                                                                      form.cmbInputHandle.Text = "CUSTOMERS"
                                                                      form.gridCells.Rows.Add("B2")
                                                                      Manager.Click(form.cmdOk)
                                                                  End Sub)
                        Dim output() As String = Split(EditCommand("rsOutput2File", ""), MASTER_SEP_5)
                        Assert.Equal("CUSTOMERS", output(0))
                        Assert.Contains("B2" & MASTER_SEP_7 & MASTER_SEP_7 & MASTER_SEP_7 & MASTER_SEP_6, output)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AbortWorkflowTreeOpensNoDialog()
        Manager.Run(Sub()
                        Dim captions As Integer = Manager.MessageCaptions.Count
                        Assert.Equal("", EditCommand("AbortWorkflowTree", ""))
                        Assert.StartsWith("Abort Workflow Tree:", Manager.MessageCaptions.Last())
                        Assert.Equal(captions + 1, Manager.MessageCaptions.Count)
                    End Sub)
    End Sub

    ''' <summary>
    ''' "Replace Variables" from a field's menu puts a local variable's value in the field as it is,
    ''' also when it holds "$" characters (a password such as Pa$$w0rd).
    ''' </summary>
    <Fact>
    Public Sub ReplaceVariablesPutsTheValueAsItIs()
        Manager.Run(Sub()
                        Assert.NotEqual(IntPtr.Zero, Manager.MainForm.gridVariables.Handle)
                        ManagerTests.OpenNewConfiguration()
                        Manager.Raise("gridVariables_CellEnter", New DataGridViewCellEventArgs(0, Manager.MainForm.gridVariables.Rows.Count - 1))
                        Manager.Expect("frmAddVariable", Sub(f) Manager.Fill(f, "txtName", "FtpPassword", "txtValue", "Pa$$w0rd", "cmbGroup", "DEFAULT"))
                        AddVariable_Click(Nothing, EventArgs.Empty)

                        Dim shown As String = ""
                        Manager.Expect("frmCommandFTPlist", Sub(f)
                                                                Dim form As frmCommandFTPlist = CType(f, frmCommandFTPlist)
                                                                form.txtPassword.Text = "<FtpPassword>"
                                                                form.txtPassword.Focus()
                                                                Manager.Click(ContextPopupMenu(form).Items.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = "Replace Variables"))
                                                                shown = form.txtPassword.Text
                                                                Manager.Click(form.cmdCancel)
                                                            End Sub)
                        Assert.Equal("", EditCommand("SFTPlist", ""))
                        Assert.Equal("Pa$$w0rd", shown)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The SFTP list dialog: algorithms toggled and set back to their defaults, the data returned on
    ''' OK in the slots its load reads, and read back by it; Cancel returns nothing.
    ''' </summary>
    <Fact>
    Public Sub TheSftpListFormReturnsItsDataAndReadsItBack()
        Manager.Run(Sub()
                        Dim macCount As Integer = modCommonAll.MAClist.Count
                        Dim checkedAfterToggles As New List(Of Integer)
                        Manager.Expect("frmCommandFTPlist", Sub(f)
                                                                Dim form As frmCommandFTPlist = CType(f, frmCommandFTPlist)
                                                                form.cmbHandle.Text = "LISTING"
                                                                form.txtHostname.Text = "127.0.0.1"
                                                                form.txtPassword.Text = "pw"
                                                                ' The first MAC is on by default: toggling clears all, again sets all.
                                                                Manager.Click(form.cmdToggleMAC)
                                                                checkedAfterToggles.Add(form.chkMAC.CheckedIndices.Count)
                                                                Manager.Click(form.cmdToggleMAC)
                                                                checkedAfterToggles.Add(form.chkMAC.CheckedIndices.Count)
                                                                Manager.Click(form.cmdTogglePK)
                                                                Manager.Click(form.cmdDefaultPK)
                                                                Manager.Click(form.cmdOk)
                                                            End Sub)
                        Dim data As String = EditCommand("SFTPlist", "")
                        Assert.Equal({0, macCount}, checkedAfterToggles)
                        Dim slots() As String = Split(data, MASTER_SEP_5)
                        Assert.Equal({"LISTING", "127.0.0.1", "22", "", "pw_$PW$_"}, slots.Take(5))
                        Assert.Equal("PASSWORD", slots(16))
                        Assert.Equal("11111100000000000000000", slots(21))
                        Assert.Equal(New String("1"c, macCount), slots(23))
                        Assert.Equal("111111110000000000000", slots(24))

                        Dim shown As String = ""
                        Manager.Expect("frmCommandFTPlist", Sub(f)
                                                                Dim form As frmCommandFTPlist = CType(f, frmCommandFTPlist)
                                                                shown = form.txtHostname.Text & " " & form.chkMAC.CheckedIndices.Count
                                                                Manager.Click(form.cmdOk)
                                                            End Sub)
                        Assert.Equal(data, EditCommand("SFTPlist", data))
                        Assert.Equal("127.0.0.1 " & macCount, shown)

                        Manager.Expect("frmCommandFTPlist", Sub(f) Manager.Click(CType(f, frmCommandFTPlist).cmdCancel))
                        Assert.Equal("", EditCommand("SFTPlist", data))
                    End Sub)
    End Sub

    ''' <summary>
    ''' A loop's script, opened in the script editor from the Do While dialog and saved with OK,
    ''' keeps its comment box.
    ''' </summary>
    <Fact>
    Public Sub TheScriptEditorKeepsTheScriptsComments()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        ManagerTests.NewWorkflow("Loop")
                        Dim comment As String = String.Join(MASTER_SEP_K, {"Check the input", "0", "120", "40", "60", "80", "0", "0"}) & MASTER_SEP_I
                        Dim script As String = String.Join(MASTER_SEP_L, {"", "", "", "", comment})
                        Manager.Expect("frmCommandDoWhile", Sub(f)
                                                                Manager.Expect("frmCommandList", Sub(l) Manager.Click(l.Controls.Find("cmdOk", True)(0)))
                                                                Manager.Click(f.Controls.Find("cmdSetupScript", True)(0))
                                                                Manager.Click(f.Controls.Find("cmdOk", True)(0))
                                                            End Sub)
                        Dim saved As String = EditCommand("DoWhile", String.Join(MASTER_SEP_5, {"5", "Equals", "0", "5", "", "0", "0", "SCRIPT", "", "0", "", script}))
                        Assert.Contains("Check the input" & MASTER_SEP_K, Split(saved, MASTER_SEP_5)(11))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Removing a job ticket variable whose name holds a dot, in the dialog's interactive page,
    ''' removes that variable and leaves a look-alike one.
    ''' </summary>
    <Fact>
    Public Sub TheJobTicketDialogRemovesOnlyTheNamedVariable()
        Manager.Run(Sub()
                        Dim ticket As String = IO.Path.GetTempFileName()
                        IO.File.WriteAllText(ticket, "OrderXNo:1" & vbCrLf & "Order.No:2" & vbCrLf)
                        Manager.Expect("frmCommandJobTicket", Sub(f)
                                                                  f.Controls.Find("txtJobTicket", True)(0).Text = ticket
                                                                  Manager.Click(f.Controls.Find("cmdImportJobticket", True)(0))
                                                                  f.Controls.Find("cmbInteractiveVariable", True)(0).Text = "Order.No"
                                                                  Manager.Click(f.Controls.Find("cmdInteractiveRemove", True)(0))
                                                                  Manager.Click(f.Controls.Find("cmdCancel", True)(0))
                                                              End Sub)
                        EditCommand("JobTicket", "")
                        Assert.Equal({"OrderXNo:1"}, IO.File.ReadAllLines(ticket))
                        IO.File.Delete(ticket)
                    End Sub)
    End Sub

    ''' <summary>
    ''' QueryDatabase's Run Batch in record-set mode on a dialog just opened (no earlier result to
    ''' query): the failing query stops the batch, which is reported aborted.
    ''' </summary>
    <Fact>
    Public Sub ARunBatchWhoseQueryFailsIsReportedAborted()
        Manager.Run(Sub()
                        Manager.Expect("frmCommandQueryDatabase", Sub(f)
                                                                      Dim form As frmCommandQueryDatabase = CType(f, frmCommandQueryDatabase)
                                                                      form.chkQueryRecordSet.Checked = True
                                                                      form.listQueries.Items.Add("SELECT * FROM sales")
                                                                      form.listQueries.SetItemChecked(0, True)
                                                                      Manager.Click(form.tsRunbatch)
                                                                      Manager.Click(form.cmdCancel)
                                                                  End Sub)
                        EditCommand("QueryDatabase", "sales")
                        Assert.Contains(Manager.MessageCaptions, Function(m) m.StartsWith("Batch Aborted"))
                    End Sub)
    End Sub

End Class
