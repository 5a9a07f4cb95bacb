' Stand-in for the ReportViewer control (Microsoft.Reporting.WinForms), the local report the manager shows: no report definition is laid out here; RefreshReport shows the data sources' tables in a grid.
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class LocalReport
        Public Property ReportPath As String = ""
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
    End Class

    Partial Public Class ReportViewer
        Inherits Control

        Private ReadOnly grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
        Public Property LocalReport As New LocalReport

        Public Sub New()
            Controls.Add(grid)
        End Sub

        Public Sub Reset()
            LocalReport = New LocalReport
            grid.DataSource = Nothing
        End Sub

        ''' <summary>Shows the first data source's table (one grid per viewer).</summary>
        Public Sub RefreshReport()
            grid.DataSource = If(LocalReport.DataSources.Count > 0, LocalReport.DataSources(0).Value, Nothing)
        End Sub
    End Class

End Namespace
