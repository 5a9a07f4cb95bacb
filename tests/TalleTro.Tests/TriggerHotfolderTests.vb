Imports System.Windows.Forms
Imports TalleTro
Imports Xunit

''' <summary>
''' The hotfolder trigger's dialog, as a double click on a workflow's Hotfolder trigger opens it: on
''' OK it stores its fields in the selected workflow and returns them as the trigger's data.
''' </summary>
Public Class TriggerHotfolderTests

    <Fact>
    Public Sub AnEmptyStableTimerIsRefusedAndStoresNothing()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        Dim flow As clsWorkflow = ManagerTests.NewWorkflow("HotfolderFlow")
                        gSelectedWorkflow = flow
                        Dim folderBefore As String = flow.ScanDirectory
                        Dim before As Integer = Manager.MessageCaptions.Count
                        Dim openAfterOk As Boolean = False
                        Dim folderAfterOk As String = Nothing
                        Manager.Expect("frmTriggerHotfolder", Sub(f)
                                                                  Dim form As frmTriggerHotfolder = CType(f, frmTriggerHotfolder)
                                                                  Try
                                                                      form.cmbHotfolder.Text = "/tmp/in"
                                                                      form.txtStabletimer.Text = ""
                                                                      Manager.Click(form.cmdOk)
                                                                  Finally
                                                                      openAfterOk = form.Visible AndAlso form.DialogResult = DialogResult.None
                                                                      folderAfterOk = flow.ScanDirectory
                                                                  End Try
                                                                  ' A whole number is taken.
                                                                  form.txtStabletimer.Text = "30"
                                                                  Manager.Click(form.cmdOk)
                                                              End Sub)
                        Dim setupData As String = ""
                        Using dialog As New frmTriggerHotfolder
                            If dialog.ShowDialog(Manager.MainForm) = DialogResult.OK Then setupData = dialog.setupData
                        End Using
                        Assert.Contains("Error: The stable timer must be a whole number.", Manager.MessageCaptions.Skip(before))
                        Assert.True(openAfterOk)
                        Assert.Equal(folderBefore, folderAfterOk)
                        Assert.Equal({"/tmp/in", "0", "30"}, Split(setupData, MASTER_SEP_5).Take(3))
                        Assert.Equal(30, flow.StableTimer)
                    End Sub)
    End Sub

End Class
