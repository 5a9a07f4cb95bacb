Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports OfficeOpenXml
Imports Xunit

''' <summary>PaymentAnalyze on small NORDEA and SUS files the tests write, as the run does once its licence check passed.</summary>
Public Class PaymentAnalyzeTests

    ''' <summary>A fixed-width record: each (position, text) pair is written at its 0-based position; trailing blanks are left off.</summary>
    Private Shared Function Rec(ParamArray fields() As Object) As String
        Dim line As New Text.StringBuilder
        For i As Integer = 0 To fields.Length - 1 Step 2
            Dim pos As Integer = CInt(fields(i)), text As String = CStr(fields(i + 1))
            If line.Length < pos + text.Length Then line.Append(" "c, pos + text.Length - line.Length)
            line.Remove(pos, text.Length).Insert(pos, text)
        Next
        Return line.ToString().TrimEnd()
    End Function

    Private Shared Function Cells(report As String) As String()
        Using xlsx As New ExcelPackage(New FileInfo(report))
            Return xlsx.Workbook.Worksheets(1).Cells.Where(Function(c) c.Value IsNot Nothing).Select(Function(c) c.Value.ToString()).ToArray()
        End Using
    End Function

    ''' <summary>The HTML report, zipped in LastReportData.</summary>
    Private Shared Function HtmlReport(plugin As pluginTools.comClass) As String
        Dim packed As Byte() = Convert.FromBase64String(plugin.RecordDataset.Tables(0).Rows(0)("LastReportData").ToString())
        Using gz As New GZipStream(New MemoryStream(packed, 4, packed.Length - 4), CompressionMode.Decompress), reader As New StreamReader(gz)
            Return reader.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub NordeaCrossBorderUnderFinnishSettings()
        Dim dir As String = NewDir("nordea_cbp")
        Dim input As String = Path.Combine(dir, "po3.txt"), report As String = Path.Combine(dir, "report.xlsx")
        File.WriteAllLines(input, {
            Rec(0, "MH10", 12, "5560000000", 25, "EUR", 34, "SE4550000000058398257466", 69, "SEK"),
            Rec(0, "PI0003", 24, "20260301", 32, "0000000012345", 66, "101", 70, "N", 71, "EUR", 76, "0", 77, "EUR"),
            Rec(0, "BE01", 22, "ACME GMBH", 57, "DE"),
            Rec(0, "MT00", 29, "0000001", 36, "000000000012345")})
        Dim culture As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Finnish settings write the time separator as "."
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("fi-FI")
        Try
            Using plugin As pluginTools.comClass = NewPlugin("PaymentAnalyze")
                pluginTools.modPaymentAnalyze.PA_CREATED = Date.Today
                pluginTools.modPaymentAnalyze_NORDEA._TO_NORDEA(Data("0", input, "To NORDEA PO3 (Cross-Border Payments)", "Test AB", "PA", report, "0", "0"), Nothing)
                Assert.False(plugin.RunError, ErrorMessage(plugin))
                Assert.Equal("ACME GMBH]:[", plugin.RecordDataset.Tables(0).Rows(0)("QuickSelect"))
                Dim values = Cells(report)
                Assert.Contains("Currency For The Ordered Amount: EUR", values)
                Assert.Contains("Total Amount: 123,45", values)
                ' the trailer has a row of its own, below the beneficiary's last line
                Using xlsx As New ExcelPackage(New FileInfo(report))
                    Dim sheet = xlsx.Workbook.Worksheets(1)
                    Dim trailer = sheet.Cells.First(Function(c) "Trailer".Equals(c.Value))
                    Assert.Single(sheet.Cells.Where(Function(c) c.Start.Row = trailer.Start.Row AndAlso c.Value IsNot Nothing))
                    Assert.Equal("Country Code: DE", sheet.Cells(trailer.Start.Row - 1, 3).Value)
                End Using
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub NordeaSalaryWithTrimmedLines()
        Dim dir As String = NewDir("nordea_salary")
        Dim input As String = Path.Combine(dir, "salary.txt"), report As String = Path.Combine(dir, "report.xlsx")
        ' the L10 record ends with its first address line: the blank fields after it are left off
        File.WriteAllLines(input, {
            Rec(0, "I00", 3, "123456", 9, "001"),
            Rec(0, "L10", 3, "123456", 9, "001", 12, "197001011234", 24, "0000000042", 34, "00000000050", 45, "00000000050", 56, "0", 62, "20260325", 70, "SEK", 73, "1", 155, "Storgatan 1"),
            Rec(0, "S99", 3, "123456", 9, "001")})
        Using plugin As pluginTools.comClass = NewPlugin("PaymentAnalyze")
            pluginTools.modPaymentAnalyze.PA_CREATED = Date.Today
            pluginTools.modPaymentAnalyze_NORDEA._TO_NORDEA(Data("0", input, "To NORDEA Salary", "Test AB", "PA", report, "0", "0"), Nothing)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim values = Cells(report)
            Assert.Contains(values, Function(v) v.StartsWith("Address1: Storgatan 1"))
            ' fifty öre, not fifty crowns
            Assert.Contains("Gross Salary: 0,50", values)
            Assert.Contains("Amount Paid: 0,50", values)
        End Using
    End Sub

    <Fact>
    Public Sub SusPaymentsWithTrimmedLines()
        Dim dir As String = NewDir("sus")
        Dim input As String = Path.Combine(dir, "sus.txt"), report As String = Path.Combine(dir, "report.xlsx")
        ' a payment record that ends with the client's name
        File.WriteAllLines(input, {
            Rec(0, "01", 2, "123456", 12, "PAY-1", 56, "000000000000050", 71, "20260301", 79, "20260302", 147, "O'Brien AB")})
        Using plugin As pluginTools.comClass = NewPlugin("PaymentAnalyze")
            pluginTools.modPaymentAnalyze.PA_CREATED = Date.Today
            Assert.True(pluginTools.modPaymentAnalyze_SUS.FROM_SUS_Proces(Data("0", input, "From SUS Payments", "Test AB", "PA", report, "", "0")), ErrorMessage(plugin))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal("O'Brien AB]:[", plugin.RecordDataset.Tables(0).Rows(0)("QuickSelect"))
            Dim html As String = HtmlReport(plugin)
            Assert.Contains("Amount paid: 0,50", html)
            Assert.Contains("<a name='BA neirB&#39;O'></a>Name client: O&#39;Brien AB", html)
        End Using
    End Sub
End Class
