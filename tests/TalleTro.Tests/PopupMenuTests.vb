Imports System.Windows.Forms
Imports TalleTro
Imports Xunit

''' <summary>
''' The variables menu of a field's context menu, as the command dialogs and the main form build it.
''' </summary>
Public Class PopupMenuTests

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return Manager.MainForm
        End Get
    End Property

    Private Shared Sub AddVariable(name As String, group As String)
        Manager.Raise("gridVariables_CellEnter", New DataGridViewCellEventArgs(0, Main.gridVariables.Rows.Count - 1))
        Manager.Expect("frmAddVariable", Sub(f) Manager.Fill(f, "txtName", name, "txtValue", "x", "cmbGroup", group))
        AddVariable_Click(Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>The texts of the items under the menu's Variables entry.</summary>
    Private Shared Function VariablesMenu(menu As ContextMenuStrip) As List(Of String)
        Return menu.Items.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = "Variables").DropDownItems.OfType(Of ToolStripMenuItem).Select(Function(i) i.Text).ToList
    End Function

    ''' <summary>
    ''' With variables in a group besides DEFAULT, the DEFAULT variables get a submenu of their own,
    ''' as each other group does.
    ''' </summary>
    <Fact>
    Public Sub DefaultVariablesGetASubmenuWhenAnotherGroupHasVariables()
        Manager.Run(Sub()
                        Assert.NotEqual(IntPtr.Zero, Main.gridVariables.Handle)
                        ManagerTests.OpenNewConfiguration()
                        ' A group added in the variable groups grid.
                        Main.dtVarGroups.Rows.Add("SALES", "Sales")
                        Manager.Raise("gridVariableGroups_CellValidated", New DataGridViewCellEventArgs(0, Main.dtVarGroups.Rows.Count - 1))
                        Assert.True(isVarGroup("SALES"), String.Join(" | ", Manager.MessageCaptions))
                        AddVariable("Customer", "DEFAULT")
                        AddVariable("Region", "SALES")

                        For Each items As List(Of String) In {VariablesMenu(modPopupMenus.ContextPopupMenu(Main)), VariablesMenu(ManagerContextPopupMenu(Main))}
                            Assert.Contains("DEFAULT", items)
                            Assert.Contains("SALES", items)
                            Assert.DoesNotContain("<Customer>", items)
                        Next
                    End Sub)
    End Sub

End Class
