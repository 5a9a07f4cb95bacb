<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.dsReports = New System.Data.DataSet()
        Me.tableWorkflows = New System.Data.DataTable()
        Me.DataColumn15 = New System.Data.DataColumn()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.DataColumn8 = New System.Data.DataColumn()
        Me.DataColumn9 = New System.Data.DataColumn()
        Me.tableTracking = New System.Data.DataTable()
        Me.DataColumn10 = New System.Data.DataColumn()
        Me.DataColumn11 = New System.Data.DataColumn()
        Me.DataColumn12 = New System.Data.DataColumn()
        Me.DataColumn13 = New System.Data.DataColumn()
        Me.DataColumn14 = New System.Data.DataColumn()
        Me.DataColumn16 = New System.Data.DataColumn()
        Me.DataColumn17 = New System.Data.DataColumn()
        Me.DataColumn18 = New System.Data.DataColumn()
        Me.DataColumn19 = New System.Data.DataColumn()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.dsReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableWorkflows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableTracking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.ReportViewer1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.Size = New System.Drawing.Size(654, 406)
        Me.KryptonPanel.TabIndex = 0
        '
        'dsReports
        '
        Me.dsReports.DataSetName = "dsReports"
        Me.dsReports.Tables.AddRange(New System.Data.DataTable() {Me.tableWorkflows, Me.tableTracking})
        '
        'tableWorkflows
        '
        Me.tableWorkflows.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn15, Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9})
        Me.tableWorkflows.TableName = "tableWorkflows"
        '
        'DataColumn15
        '
        Me.DataColumn15.ColumnName = "colName"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "colStatus"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "colTrigger"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "colInterval"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "colTriggerInfo"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "colRunDays"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "colRunTime"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "colFixed"
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "colInstance"
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "colComputername"
        '
        'tableTracking
        '
        Me.tableTracking.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn10, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn16, Me.DataColumn17, Me.DataColumn18, Me.DataColumn19})
        Me.tableTracking.TableName = "tableTracking"
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "colServer"
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "colDaemon"
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "colWorkflow"
        '
        'DataColumn13
        '
        Me.DataColumn13.ColumnName = "colGroup"
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "colFlow"
        '
        'DataColumn16
        '
        Me.DataColumn16.ColumnName = "colStep"
        '
        'DataColumn17
        '
        Me.DataColumn17.ColumnName = "colStepDescription"
        '
        'DataColumn18
        '
        Me.DataColumn18.ColumnName = "colBackColor"
        '
        'DataColumn19
        '
        Me.DataColumn19.ColumnName = "colBottomBorderGroup"
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(654, 406)
        Me.ReportViewer1.TabIndex = 1
        '
        'frmReportViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(654, 406)
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmReportViewer"
        Me.Text = "Report Viewer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        CType(Me.dsReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableWorkflows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableTracking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents dsReports As System.Data.DataSet
    Friend WithEvents tableWorkflows As System.Data.DataTable
    Friend WithEvents DataColumn15 As System.Data.DataColumn
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents tableTracking As System.Data.DataTable
    Friend WithEvents DataColumn10 As System.Data.DataColumn
    Friend WithEvents DataColumn11 As System.Data.DataColumn
    Friend WithEvents DataColumn12 As System.Data.DataColumn
    Friend WithEvents DataColumn13 As System.Data.DataColumn
    Friend WithEvents DataColumn14 As System.Data.DataColumn
    Friend WithEvents DataColumn16 As System.Data.DataColumn
    Friend WithEvents DataColumn17 As System.Data.DataColumn
    Friend WithEvents DataColumn18 As System.Data.DataColumn
    Friend WithEvents DataColumn19 As System.Data.DataColumn
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
