Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports TalleTro
Imports Xunit

''' <summary>
''' Manage Daemons (Options menu) on this computer: no daemon program lies beside the test runner,
''' so each daemon shows as stopped and its start fails.
''' </summary>
Public Class ManageServicesTests

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return Manager.MainForm
        End Get
    End Property

    ''' <summary>Answers the next message box with the button named.</summary>
    Private Shared Sub Answer(button As String, Optional seen As List(Of String) = Nothing)
        Manager.Expect("MessageBoxForm", Sub(f)
                                              If seen IsNot Nothing Then seen.Add(f.Text)
                                              f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                                          End Sub)
    End Sub

    ''' <summary>The list's mouse button pressed or released (OnMouseDown, OnMouseUp), as over its selection.</summary>
    Private Shared Sub Press(list As Control, handler As String)
        list.GetType.GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(MouseEventArgs)}, Nothing).Invoke(list, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
    End Sub

    ''' <summary>
    ''' Clicks the menu item with a watchdog: should the click not return within a minute, every row
    ''' is shown as disabled (which no refresh changes and no start takes), so a pass that repeats
    ''' without end ends. Returns whether the watchdog had to do that.
    ''' </summary>
    Private Shared Function ClickWithWatchdog(services As frmManageServices, item As ToolStripMenuItem) As Boolean
        Dim fired As Boolean = False
        Using done As New ManualResetEventSlim
            Dim watchdog As New Thread(Sub()
                                           If done.Wait(TimeSpan.FromMinutes(1)) Then Exit Sub
                                           fired = True
                                           services.BeginInvoke(Sub()
                                                                    For Each row In services.list1.Items.Concat(services.list2.Items).Concat(services.list3.Items)
                                                                        row.ImageKey = "disabled"
                                                                    Next
                                                                End Sub)
                                       End Sub) With {.IsBackground = True}
            watchdog.Start()
            Try
                Manager.Click(item)
            Finally
                done.Set()
                watchdog.Join()
            End Try
        End Using
        Return fired
    End Function

    <Fact>
    Public Sub StartingDaemonsThatDoNotStartAsksToRetry()
        Manager.Run(Sub()
                        ManagerTests.OpenNewConfiguration()
                        Dim services As frmManageServices = Global.TalleTro.My.MyProject.Forms.frmManageServices
                        Manager.Click(Main.mnuOptionsManageServices)
                        Try
                            For i As Integer = 1 To 20 : Application.DoEvents() : Thread.Sleep(50) : Next
                            Assert.Equal("stopped", services.list1.Items(0).ImageKey)

                            ' Start All: confirmed, then, as the daemons did not start, the retry
                            ' is declined.
                            Dim seen As New List(Of String)
                            Answer("Yes")
                            Answer("Cancel", seen)
                            Assert.False(ClickWithWatchdog(services, services.mnuStartAll), "Start All repeated without end")
                            Assert.Equal({"Start Daemons"}, seen)

                            ' Start on the daemon selected in the first list: the same.
                            seen.Clear()
                            services.list1.SelectedItems.Clear()
                            services.list1.Items(0).Selected = True
                            Press(services.list1, "OnMouseDown")
                            Press(services.list1, "OnMouseUp")
                            Assert.True(services.mnuServiceStart.Enabled)
                            Answer("Cancel", seen)
                            Assert.False(ClickWithWatchdog(services, services.mnuServiceStart), "Start repeated without end")
                            Assert.Equal({"Start Daemons"}, seen)
                        Finally
                            services.Close()
                        End Try
                    End Sub)
    End Sub

End Class
