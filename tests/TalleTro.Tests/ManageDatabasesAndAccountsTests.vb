Imports System.Windows.Forms
Imports TalleTro
Imports Xunit

''' <summary>
''' Options > Manage Databases and Manage Accounts on an open configuration, as the user works them.
''' </summary>
Public Class ManageDatabasesAndAccountsTests

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return Manager.MainForm
        End Get
    End Property

    Private Shared Function Preset(name As String, driver As String) As String
        Return "Database=" & String.Join(MASTER_SEP_6, {name, driver, "", "", "scott", "tiger", "ORCL", "30", "300", "Orders", "127.0.0.1", "0", "0", "0"}) & vbCrLf
    End Function

    Private Shared Function Item(list As ComponentOwl.BetterListView.BetterListView, name As String) As ComponentOwl.BetterListView.BetterListViewItem
        Return list.Items.Cast(Of ComponentOwl.BetterListView.BetterListViewItem).First(Function(i) CStr(i.Tag) = name)
    End Function

    ''' <summary>
    ''' A system preset cleared and another preset's description edited, then Cancel: the presets
    ''' stay as they were.
    ''' </summary>
    <Fact>
    Public Sub CancelKeepsThePresetsAsTheyWere()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration(Preset("LOGGING", "MYSQL") & Preset("orders", "MYSQL"))
                        Manager.Expect("frmManageDatabases", Sub(f)
                                                                 Dim manage As frmManageDatabases = CType(f, frmManageDatabases)
                                                                 Item(manage.listSystem, "LOGGING").Selected = True
                                                                 Manager.Click(manage.cmClear)
                                                                 Item(manage.listDatabases, "orders").Selected = True
                                                                 Manager.Expect("frmDatabaseProperties", Sub(p) Manager.Fill(p, "txtDescription", "Edited"))
                                                                 Manager.Click(manage.cmProperties)
                                                                 Manager.Click(manage.cmdCancel)
                                                             End Sub)
                        Manager.Click(Main.mnuOptionsManageDatabases)
                        Assert.Equal(DatabaseDriver.dbMYSQL, CType(gDatabasePresets("LOGGING"), clsDBpreset).dbDriver)
                        Assert.Equal("Orders", CType(gDatabasePresets("orders"), clsDBpreset).dbDescription)
                    End Sub)
    End Sub

    ''' <summary>Properties of an Oracle preset, Trusted Connection ticked, then OK twice: the preset keeps it.</summary>
    <Fact>
    Public Sub AnOraclePresetKeepsItsTrustedConnectionThroughItsProperties()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration(Preset("orders", "ORACLE"))
                        Manager.Expect("frmManageDatabases", Sub(f)
                                                                 Dim manage As frmManageDatabases = CType(f, frmManageDatabases)
                                                                 Item(manage.listDatabases, "orders").Selected = True
                                                                 Manager.Expect("frmDatabaseProperties", Sub(p)
                                                                                                            CType(p, frmDatabaseProperties).chkOracleTrusted.Checked = True
                                                                                                            Manager.Fill(p)
                                                                                                        End Sub)
                                                                 Manager.Click(manage.cmProperties)
                                                                 Manager.Click(manage.cmdOk)
                                                             End Sub)
                        Manager.Click(Main.mnuOptionsManageDatabases)
                        Assert.True(CType(gDatabasePresets("orders"), clsDBpreset).dbTrustedConnection)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A pool dropped on the pool diagram, no daemon linked to it yet, then Manage Accounts: the
    ''' pool and every daemon are listed, without an error box.
    ''' </summary>
    <Fact>
    Public Sub ManageAccountsListsAPoolWithoutDaemons()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        Try
                            Dim pool As TreeNode = Main.tvPool.Nodes.Find("nodePool", True)(0)
                            Dim p As Drawing.Point = Main.dvPools.PointToScreen(New Drawing.Point(100, 100))
                            Manager.Raise("dvPools_DragDrop", New DragEventArgs(New DataObject(pool), 0, p.X, p.Y, DragDropEffects.Copy, DragDropEffects.Copy))
                            Dim listed As New List(Of String), before As Integer = Manager.MessageCaptions.Count
                            Manager.Expect("frmAccounts", Sub(f)
                                                              listed.AddRange(CType(f, frmAccounts).listDaemons.Items.Cast(Of ComponentFactory.Krypton.Toolkit.KryptonListItem).Select(Function(i) i.ShortText & " " & i.LongText))
                                                              Manager.Click(CType(f, frmAccounts).cmdCancel)
                                                          End Sub)
                            Main.mnuOptionsManageAccounts.Enabled = True
                            Manager.Click(Main.mnuOptionsManageAccounts)
                            Assert.DoesNotContain(Manager.MessageCaptions.Skip(before), Function(m) m.StartsWith("ERROR in Load"))
                            Assert.Contains(CType(gPools(1), clsPool).varName & " ()", listed)
                            Assert.Equal(1 + gInfo.NumDaemons, listed.Count)
                        Finally
                            ManagerTests.OpenNewConfiguration()
                        End Try
                    End Sub)
    End Sub

End Class
