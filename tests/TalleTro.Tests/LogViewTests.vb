Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports TalleTro
Imports Xunit

''' <summary>
''' The log view as its refresh timer fills it: one pass of the background worker (bwLogging).
''' </summary>
Public Class LogViewTests

    ''' <summary>
    ''' A refresh pass of the Active Workflow Overview, of a workflow log, or of a log not written yet
    ''' puts its page in the log view from the form's thread (the view is a control), not from the
    ''' worker's thread.
    ''' </summary>
    <Theory>
    <InlineData("@Active Workflow Overview", True)>
    <InlineData("WF001_Orders.log", True)>
    <InlineData("WF001_Orders.log", False)>
    Public Sub TheLogViewIsFilledFromTheFormsThread(selection As String, logWritten As Boolean)
        Manager.Run(Sub()
                        Dim main As frmMain = Manager.MainForm
                        Assert.NotEqual(IntPtr.Zero, main.Handle)
                        Dim writers As New List(Of Integer)
                        Dim record As EventHandler = Sub() writers.Add(Thread.CurrentThread.ManagedThreadId)
                        Dim selected As String = gSelectLog, logfile As String = gLogfile
                        main.tmrLogRefresh.Enabled = False
                        Do While main.bwLogging.IsBusy : Application.DoEvents() : Loop
                        gLogfile = Path.Combine(Path.GetTempPath, "LogViewTests.log") : gLastLogSize = 0
                        If logWritten Then File.WriteAllText(gLogfile, "[01-01-2024 10:00:00.0000][0][001] Start.Workflow.Orders]" & vbCrLf) Else File.Delete(gLogfile)
                        gSelectLog = selection : gLastLogHash = 0 : main._LogRefresh = True : main.myHTML.Text = ""
                        ' The view shows the page's text in the control it holds.
                        AddHandler main.myHTML.Controls(0).TextChanged, record
                        Try
                            main.bwLogging.RunWorkerAsync()
                            Do While main.bwLogging.IsBusy : Application.DoEvents() : Thread.Sleep(10) : Loop
                        Finally
                            RemoveHandler main.myHTML.Controls(0).TextChanged, record
                            gSelectLog = selected : gLogfile = logfile
                        End Try
                        Assert.NotEmpty(writers)
                        Assert.All(writers, Sub(id) Assert.Equal(Thread.CurrentThread.ManagedThreadId, id))
                    End Sub)
    End Sub

End Class
