' Shows one of two local RDLC reports in a ReportViewer, picked by the lReportOption string set
' before the form loads. On load, InitReport first fills the matching in-memory table:
' tableWorkflows from gWorkflows, or tableTracking from WEB_TRACKING_CONFIG. The load handler then
' points the viewer at the matching .rdlc file under the Reports folder beside the executable and
' binds that table. HasExtraTriggers decides whether a workflow's additional triggers are appended
' to its trigger text. Errors are shown in a message box, and the viewer is refreshed regardless.
Imports Microsoft.Reporting.WinForms

Public Class frmReportViewer
    ''' <summary>
    ''' Must be set before the form loads; only "workflows" and "trackingreport" are handled, so any
    ''' other value, including this empty default, leaves the viewer without a report path or data
    ''' source.
    ''' </summary>
    Friend lReportOption As String = ""

    Private Sub frmReportViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Runs before the path is set so the table is already filled when it is bound as the
            ' data source.
            Call InitReport()

            Select Case lReportOption
                Case "workflows"
                    ' Reset before assigning the path so the new definition and its single data
                    ' source replace anything set earlier.
                    Me.ReportViewer1.Reset()
                    Me.ReportViewer1.LocalReport.ReportPath = Application.StartupPath + "\Reports\repWorkflows.rdlc"
                    ' The data source name must match the dataset name declared inside the rdlc,
                    ' or the report cannot bind its rows.
                    Me.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsWorkflows", Me.tableWorkflows))
                Case "trackingreport"
                    Me.ReportViewer1.Reset()
                    Me.ReportViewer1.LocalReport.ReportPath = Application.StartupPath + "\Reports\repTracking.rdlc"
                    Me.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsTrackingReport", Me.tableTracking))
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "frmReportViewer_Load", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ' Outside the Try, so the viewer refreshes even when loading failed.
        Me.ReportViewer1.RefreshReport()
    End Sub

    Private Sub InitReport()
        Try
            Select Case lReportOption
                Case "workflows"
                    ' Cleared first so reopening the report does not duplicate rows.
                    Me.tableWorkflows.Clear()
                    Dim lRow As DataRow
                    Dim lWorkflow As clsWorkflow
                    For Each lWorkflow In gWorkflows
                        ' Only these three states produce a row; a workflow with any other Enabled
                        ' value is left out of the report.
                        If lWorkflow.Enabled = modCommonAll.enumEnabled.eEnabled _
                                Or lWorkflow.Enabled = modCommonAll.enumEnabled.eDisabled _
                                Or lWorkflow.Enabled = modCommonAll.enumEnabled.eStandby Then
                            lRow = Me.tableWorkflows.NewRow()
                            lRow.Item("colInstance") = modCommonAll.dInstance
                            lRow.Item("colComputername") = SystemInformation.ComputerName.ToUpper
                            lRow.Item("colName") = lWorkflow.Name
                            If lWorkflow.Description <> "" Then
                                ' The description goes into the same cell on a new line, so the
                                ' report shows it under the name.
                                lRow!colName &= vbNewLine & lWorkflow.Description
                            End If
                            Select Case lWorkflow.Enabled
                                Case modCommonAll.enumEnabled.eDisabled
                                    lRow.Item("colStatus") = "Disabled"
                                Case modCommonAll.enumEnabled.eEnabled
                                    lRow.Item("colStatus") = "Enabled"
                                Case modCommonAll.enumEnabled.eStandby
                                    lRow.Item("colStatus") = "Standby"
                            End Select
                            If lWorkflow.isShared Then
                                ' A shared enabled workflow shows "Enabled (shared)".
                                lRow!colStatus &= " (shared)"
                            End If
                            lRow.Item("colInterval") = lWorkflow.Interval
                            ' Starts empty so an unmatched trigger type gives an empty cell;
                            ' colTriggerInfo is only filled for hotfolders.
                            lRow.Item("colTrigger") = ""
                            Select Case lWorkflow.Trigger
                                Case modCommonAll.enumTrigger.eHotfolder
                                    lRow.Item("colTrigger") = "Hotfolder"
                                    lRow.Item("colTriggerInfo") = lWorkflow.ScanDirectory
                                Case modCommonAll.enumTrigger.eScheduled
                                    lRow.Item("colTrigger") = "Scheduled"
                                Case modCommonAll.enumTrigger.eEventLog
                                    lRow.Item("colTrigger") = "Eventlog"
                                Case modCommonAll.enumTrigger.eOnCondition
                                    lRow.Item("colTrigger") = "OnCondition"
                                Case modCommonAll.enumTrigger.eProcess
                                    lRow.Item("colTrigger") = "Process"
                                Case modCommonAll.enumTrigger.eSyslog
                                    lRow.Item("colTrigger") = "Syslog"
                                Case modCommonAll.enumTrigger.eS3
                                    lRow.Item("colTrigger") = "S3 Hotfolder"
                            End Select

                            If HasExtraTriggers(lWorkflow) Then
                                If lWorkflow.Triggers IsNot Nothing Then
                                    For Each lTrigger In lWorkflow.Triggers
                                        If lTrigger.Trigger IsNot Nothing Then
                                            ' Adds an enabled extra trigger only if its text is
                                            ' not already in the cell. For example, main trigger
                                            ' "Scheduled" with enabled extras "Scheduled" and
                                            ' "Syslog" gives "Scheduled, Syslog".
                                            If lTrigger.Trigger <> "" And lRow!colTrigger.ToString.Contains(lTrigger.Trigger) = False Then
                                                If lTrigger.Enabled = 1 Then lRow!colTrigger &= ", " + lTrigger.Trigger
                                            End If
                                        End If
                                    Next
                                End If
                            End If

                            lRow.Item("colRunDays") = lWorkflow.RunDays
                            lRow.Item("colRunTime") = lWorkflow.RunTime
                            lRow.Item("colFixed") = lWorkflow.Fixed
                            Me.tableWorkflows.Rows.Add(lRow)
                        End If
                    Next
                Case "trackingreport"
                    'Get group/flow and steps from webtracking
                    Me.tableTracking.Clear()
                    Dim lRow As DataRow
                    Dim llRow As DataRow
                    Dim lWEBOpen As Boolean = False
                    Dim lWEBInfo As String = ""
                    ' On a non-local remote connection, WEB is queried through the server session
                    ' and only for administrators or the ADMIN user. Otherwise lWEBOpen stays
                    ' False and the report has no rows.
                    If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                        If RemoteAlive() Then
                            If gActiveAccount.Administrator = True Or gActiveAccount.Username.ToUpper = "ADMIN" Then
                                lWEBInfo = GetDBinfo(GetPresetDatabase("WEB", True))
                                lWEBOpen = True
                            End If
                        Else
                            ' The remote link did not answer, so it is dropped and no tracking
                            ' rows are produced.
                            RemoteDie()
                        End If
                    Else
                        ' Local case: the WEB database is opened from its stored preset, and the
                        ' report stays empty if opening fails.
                        If OpenWEBDatabase(CType(gDatabasePresets("WEB"), clsDBpreset), True, False) Then lWEBOpen = True
                    End If

                    If lWEBOpen Then
                        Dim lBackColor2 As String = ""
                        Dim llGroupFlow As String = ""
                        Dim lTracking As DataSet
                        ' get tracking steps
                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            ' Ordering by group, flow and step keeps each group/flow pair on
                            ' consecutive rows, which the banding below relies on.
                            lTracking = frmMain.server.QueryDatabase(frmMain.serverSessionID, lWEBInfo, "SELECT * FROM WEB_TRACKING_CONFIG ORDER BY colGroup,colFlow,colStep")
                        Else
                            CType(gDatabase("WEB"), clsDatabase).Query("SELECT * FROM WEB_TRACKING_CONFIG ORDER BY colGroup,colFlow,colStep")
                            lTracking = CType(gDatabase("WEB"), clsDatabase).ReadDataset
                        End If
                        For Each llRow In lTracking.Tables(0).Rows
                            lRow = Me.tableTracking.NewRow()
                            ' A new group/flow pair starts a band. The colour starts at "" so the
                            ' first band is White, then alternates AliceBlue, White, and so on.
                            ' Only the first row of a band shows "[group] flow"; the rest leave
                            ' colGroup blank.
                            If llRow("colGroup") & llRow("colFlow") <> llGroupFlow Then
                                If lBackColor2 = "White" Then
                                    lBackColor2 = "AliceBlue"
                                Else
                                    lBackColor2 = "White"
                                End If
                                llGroupFlow = llRow("colGroup") & llRow("colFlow")
                                lRow("colGroup") = "[" & llRow("colGroup") & "] " & llRow("colFlow")
                            Else
                                lRow("colGroup") = ""
                            End If
                            lRow("colServer") = llRow("colServer")
                            ' Pads the daemon to at least two characters, so "7" becomes "07"
                            ' while "12" is unchanged.
                            lRow("colDaemon") = llRow("colDaemon").ToString.PadLeft(2, "0"c)
                            lRow("colWorkflow") = llRow("colWorkflow")
                            lRow("colStep") = llRow("colStep")
                            lRow("colStepDescription") = llRow("colStepDescription")
                            lRow("colBackColor") = lBackColor2
                            Me.tableTracking.Rows.Add(lRow)
                        Next
                        ' Only the local handle opened above is closed; the remote session is left
                        ' open.
                        If Not (gRemoteConnected And frmMain.lRemoteServer <> "localhost") Then Call dbCloseHandle("WEB")
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "frmReportViewer_Load", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True as soon as one trigger has non-empty text and Enabled = 1, and False when there
    ''' are none. After an exception it shows the message and returns the default False.
    ''' </summary>
    Private Function HasExtraTriggers(lWorkflow As clsWorkflow) As Boolean
        Try
            If lWorkflow.Triggers IsNot Nothing Then
                For Each lTrigger In lWorkflow.Triggers
                    ' AndAlso skips the Enabled check once the text is empty.
                    If lTrigger.Trigger <> "" AndAlso lTrigger.Enabled = 1 Then
                        Return True
                    End If
                Next
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "HasExtraTriggers", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
End Class
