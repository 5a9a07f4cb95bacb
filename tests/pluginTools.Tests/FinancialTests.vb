Imports System.IO
Imports System.IO.Compression
Imports OfficeOpenXml
Imports Xunit

''' <summary>SIE-import and PaymentAnalyze on small sample files the tests write.</summary>
Public Class FinancialTests

    <Fact>
    Public Sub SIEimportType4ToVariableAndRecordset()
        Dim dir As String = NewDir("sie")
        Dim sie As String = Path.Combine(dir, "books.se")
        File.WriteAllLines(sie, {"#FLAGGA 0", "#FNR ""F1""", "#ORGNR 556000-0000", "#FNAMN ""Test AB""", "#KONTO 1930 ""Bank""", "#KONTO 3010 ""Sales""",
                                 "#KTYP 1930 T", "#DIM 1 ""Cost centre""", "#VER A 1 20260301 ""Invoice 1"" 20260302 AN", "{",
                                 "   #TRANS 1930 {} 1250.00", "   #BTRANS 1930 {} 1000.00", "   #RTRANS 3010 {} -1250.00", "   #TRANS 3010 {1 ""10""} -1250.00", "}"})
        Using plugin As pluginTools.comClass = NewPlugin("SIE-import")
            Dim args As String() = Data(sie, "Type-4", "1", "<sie>", "0", "", "1", "SIE", ";")
            pluginTools.modSIEimport.RunSIEimport(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Dim lines As String() = Variable(plugin, "<sie>").Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal("FNR;ORGNR;FNAMN;KONTONR;KONTONAMN;KTYP;SERIES;VERNO;VERDATE;VERTEXT;REGDATE;REGSIGN;DIM1;AMOUNT;TRANSDATE;TRANSTEXT;QUANTITY;TRANSSIGN", lines(0))
            Assert.Equal("F1;556000-0000;Test AB;1930;Bank;T;A;1;20260301;Invoice 1;20260302;AN;;1250.00;20260301;;;", lines(1))
            Assert.Equal("F1;556000-0000;Test AB;3010;Sales;;A;1;20260301;Invoice 1;20260302;AN;10;-1250.00;20260301;;;", lines(2))
            Assert.Equal(2, plugin.RecordData.Rows.Count)
            Assert.Equal({"1250.00", "-1250.00"}, plugin.RecordData.Rows.Cast(Of DataRow)().Select(Function(r) r("AMOUNT").ToString()).ToArray())
            Assert.Equal("SIE", plugin.SettingsRuntime.Rows(0)("RecordDataName"))
            ' a missing file is an error
            pluginTools.modSIEimport.RunSIEimport(Data(Path.Combine(dir, "none.se"), "Type-4", "1", "<x>", "0", "", "0", "", ";"), args)
            Assert.True(plugin.RunError)
        End Using
    End Sub

    ''' <summary>A Bankgirot BgMax file: opening, one payment with the payer's name, deposit and closing records.</summary>
    Private Shared Sub MakeBgMax(target As String, writeDate As String)
        File.WriteAllLines(target, {
            "01" & "BGMAX".PadRight(20) & "01" & writeDate & "000000" & "T",
            "05" & "0009912346" & "          " & "SEK",
            "20" & "0005888219" & "INV1001".PadRight(25) & "000000000000150000" & "2" & "1" & "000000000001" & "0",
            "26" & "ACME AB".PadRight(35) & "".PadRight(35),
            "15" & "123456789".PadLeft(35, "0"c) & "20260301" & "00001" & "000000000000150000" & "SEK" & "00000001" & " ",
            "70" & "00000001" & "00000000" & "00000000" & "00000001"})
    End Sub

    <Fact>
    Public Sub PaymentAnalyzeBgMaxReport()
        Dim dir As String = NewDir("bgmax")
        Dim input As String = Path.Combine(dir, "bgmax.txt"), report As String = Path.Combine(dir, "report.xlsx")
        MakeBgMax(input, "20260301103000")
        Using plugin As pluginTools.comClass = NewPlugin("PaymentAnalyze")
            ' RunPaymentAnalyze needs its own licence; this is the step it takes for "BGMAX" once that check passed
            pluginTools.modPaymentAnalyze.PA_CREATED = Date.Today
            Assert.True(pluginTools.modPaymentAnalyze_BGMAX.BGMAX_From_Proces(Data("0", input, "BGMAX", "Test AB", "PA", report, "", "0")))
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Using xlsx As New ExcelPackage(New FileInfo(report))
                Dim cells = xlsx.Workbook.Worksheets("FROM_BGMAX_REPORT").Cells.Where(Function(c) c.Value IsNot Nothing).Select(Function(c) c.Value.ToString()).ToArray()
                Assert.Equal("Payment Analyze - BGMAX Report", cells(0))
                Assert.Contains("Payer's name: ACME AB", cells)
                Assert.Contains("Payment amount: 1500,00", cells)
                Assert.Contains("Reference: INV1001", cells)
            End Using
            Dim row As DataRow = plugin.RecordDataset.Tables("PA_FROM_BGMAX_DATA").Rows(0)
            Assert.Equal("Test AB", row("Company"))
            Assert.Equal("ACME AB]:[", row("QuickSelect"))
            ' the HTML report travels zipped in LastReportData
            Dim packed As Byte() = Convert.FromBase64String(row("LastReportData").ToString())
            Using gz As New GZipStream(New MemoryStream(packed, 4, packed.Length - 4), CompressionMode.Decompress), reader As New StreamReader(gz)
                Assert.Contains("ACME AB", reader.ReadToEnd())
            End Using
            Assert.Equal("PA", plugin.SettingsRuntime.Rows(0)("RecordDataSetName"))

            ' a write date that is no date: the file is refused
            MakeBgMax(input, "2026XX01103000")
            Assert.False(pluginTools.modPaymentAnalyze_BGMAX.BGMAX_From_Proces(Data("0", input, "BGMAX", "Test AB", "PA", Path.Combine(dir, "bad.xlsx"), "", "0")))
            Assert.True(plugin.RunError)
            Assert.False(File.Exists(Path.Combine(dir, "bad.xlsx")))
        End Using
    End Sub
End Class
