' Stand-in for ExportDLL (www.serviciipeweb.ro.iafblog): writes a DataTable to CSV (CsvHelper), HTML, XML or Excel 2007 (EPPlus).
Imports System.Data
Imports System.Globalization
Imports System.IO

Namespace www.serviciipeweb.ro.iafblog.ExportDLL

    Public Enum ExportToFormat
        CSV
        PDF
        HTML
        XML
        Excel2003
        Excel2007
        Word2003
        Word2007
    End Enum

    Public Class CollectionRenderProperties

        Public Shared Sub ExportTo(ByVal table As DataTable, ByVal format As ExportToFormat, ByVal fileName As String)
            Select Case format
                Case ExportToFormat.CSV
                    Using writer As New StreamWriter(fileName, False, New Text.UTF8Encoding(False)), csv = CsvHelper.CsvWriter.Create(writer, New CsvHelper.CsvWriterOptions(), False)
                        csv.WriteRecord(table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
                        For Each row As DataRow In table.Rows
                            csv.WriteRecord(table.Columns.Cast(Of DataColumn).Select(Function(c) If(row.IsNull(c), "", Convert.ToString(row(c), CultureInfo.InvariantCulture))).ToArray())
                        Next
                    End Using
                Case ExportToFormat.HTML
                    Dim html As New Text.StringBuilder("<html><body><table border=""1""><tr>")
                    For Each col As DataColumn In table.Columns
                        html.Append("<th>").Append(Net.WebUtility.HtmlEncode(col.ColumnName)).Append("</th>")
                    Next
                    html.Append("</tr>")
                    For Each row As DataRow In table.Rows
                        html.Append("<tr>")
                        For Each col As DataColumn In table.Columns
                            html.Append("<td>").Append(Net.WebUtility.HtmlEncode(Convert.ToString(row(col), CultureInfo.InvariantCulture))).Append("</td>")
                        Next
                        html.Append("</tr>")
                    Next
                    html.Append("</table></body></html>")
                    File.WriteAllText(fileName, html.ToString)
                Case ExportToFormat.XML
                    Dim copy As DataTable = table.Copy()
                    If copy.TableName = "" Then copy.TableName = "Table1"
                    copy.WriteXml(fileName, XmlWriteMode.WriteSchema)
                Case ExportToFormat.Excel2007
                    Using package As New OfficeOpenXml.ExcelPackage()
                        Dim sheet = package.Workbook.Worksheets.Add(If(table.TableName = "", "Sheet1", table.TableName))
                        sheet.Cells("A1").LoadFromDataTable(table, True)
                        package.SaveAs(New FileInfo(fileName))
                    End Using
                Case Else
                    Throw New NotSupportedException("Export to " & format.ToString & " is not available in this build.")
            End Select
        End Sub

    End Class

End Namespace
