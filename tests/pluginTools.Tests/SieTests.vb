Imports System.IO
Imports Xunit

''' <summary>SIE-import on vouchers that also hold supplementary and removed transaction records.</summary>
Public Class SieTests

    <Fact>
    Public Sub SIEimportTakesOnlyTheTransactionRecords()
        Dim dir As String = NewDir("sierecords")
        Dim sie As String = Path.Combine(dir, "books.se")
        File.WriteAllLines(sie, {"#FLAGGA 0", "#FNR ""F1""", "#KONTO 1930 ""Bank""", "#KONTO 3010 ""Sales""",
                                 "#VER A 1 20260301 ""Invoice 1"" 20260302 AN", "{",
                                 "   #TRANS 1930 {} 1250.00", "   #BTRANS 1930 {} 1000.00", "   #RTRANS 3010 {} -1250.00", "   #TRANS 3010 {} -1250.00", "}"})
        Using plugin As pluginTools.comClass = NewPlugin("SIE-import")
            Dim args As String() = Data(sie, "Type-4", "0", "", "0", "", "1", "SIE", ";")
            pluginTools.modSIEimport.RunSIEimport(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"1250.00", "-1250.00"}, plugin.RecordData.Rows.Cast(Of DataRow)().Select(Function(r) r("AMOUNT").ToString()).ToArray())
        End Using
    End Sub
End Class
