Imports System.Threading
Imports System.Windows.Forms
Imports TalleTro
Imports Xunit

''' <summary>
''' The log view as its refresh timer fills it: one pass of the background worker (bwLogging).
''' </summary>
Public Class LogViewTests

    ''' <summary>
    ''' A refresh pass of the Active Workflow Overview puts its page in the log view from the form's
    ''' thread (the view is a control), not from the worker's thread.
    ''' </summary>
    <Fact>
    Public Sub TheOverviewIsShownFromTheFormsThread()
        Manager.Run(Sub()
                        Dim main As frmMain = Manager.MainForm
                        Assert.NotEqual(IntPtr.Zero, main.Handle)
                        Dim writers As New List(Of Integer)
                        Dim record As EventHandler = Sub() writers.Add(Thread.CurrentThread.ManagedThreadId)
                        Dim selected As String = gSelectLog
                        main.tmrLogRefresh.Enabled = False
                        Do While main.bwLogging.IsBusy : Application.DoEvents() : Loop
                        gSelectLog = "@Active Workflow Overview" : gLastLogHash = 0 : main._LogRefresh = True
                        ' The view shows the page's text in the control it holds.
                        AddHandler main.myHTML.Controls(0).TextChanged, record
                        Try
                            main.bwLogging.RunWorkerAsync()
                            Do While main.bwLogging.IsBusy : Application.DoEvents() : Thread.Sleep(10) : Loop
                        Finally
                            RemoveHandler main.myHTML.Controls(0).TextChanged, record
                            gSelectLog = selected
                        End Try
                        Assert.NotEmpty(writers)
                        Assert.All(writers, Sub(id) Assert.Equal(Thread.CurrentThread.ManagedThreadId, id))
                    End Sub)
    End Sub

End Class
