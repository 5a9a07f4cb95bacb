Imports System.IO
Imports System.Xml.Linq
Imports MySql.Data.MySqlClient
Imports Xunit

''' <summary>
''' ExportTable and XMLexport through the module functions Execute calls once the licence check has passed,
''' on a MariaDB table the test fills, reached through the ODBC data sources of .ci/services.d/pluginDatabase.sh.
''' </summary>
Public Class CommandTests

    Public Sub New()
        Sql("DROP TABLE IF EXISTS customers058;
             CREATE TABLE customers058 (id INT PRIMARY KEY, name VARCHAR(40) NOT NULL, city VARCHAR(40) NULL);
             INSERT INTO customers058 VALUES (1, 'Alice', 'Oslo'), (2, 'Bob', NULL), (3, 'Carl', 'Bergen');")
    End Sub

    ''' <summary>Settings of a recordset export over ODBC (driver "ODBC", not bcp), delimiter ";".</summary>
    Private Shared Function ExportData(table As String, file As String, ParamArray more() As Object) As String()
        Return Data(New Object() {1, Dsn, 2, DbUser, 3, DbPassword, 4, "", 5, "30", 6, table, 7, ";", 8, file, 9, "0",
                                  10, "0", 11, "0", 12, "0", 13, "0", 14, "0", 16, "export", 28, "ODBC"}.Concat(more).ToArray())
    End Function

    <Fact>
    Public Sub ExportTableWritesEachRowAsADelimitedLine()
        Dim file As String = Path.Combine(NewDir("export"), "customers.csv")
        Using plugin As pluginDatabase.comClass = NewPlugin("ExportTable")
            Dim args As String() = ExportData("customers058", file)
            pluginDatabase.modExportTable.RunExportTable(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"1;Alice;Oslo", "2;Bob;", "3;Carl;Bergen"}, IO.File.ReadAllLines(file))
        End Using
    End Sub

    <Fact>
    Public Sub ExportTableAppendsTheRowsOfACustomQuery()
        Dim file As String = Path.Combine(NewDir("exportquery"), "cities.txt")
        IO.File.WriteAllText(file, "city|id" & vbCrLf)
        Using plugin As pluginDatabase.comClass = NewPlugin("ExportTable")
            ' the stored query keeps its line breaks as ")|("; append is on, the delimiter is "|"
            Dim args As String() = ExportData("customers058", file, 7, "|", 9, "1", 14, "1",
                                              15, "SELECT city, id FROM customers058)|(WHERE city IS NOT NULL ORDER BY id")
            pluginDatabase.modExportTable.RunExportTable(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
            Assert.Equal({"city|id", "Oslo|1", "Bergen|3"}, IO.File.ReadAllLines(file))
        End Using
    End Sub

    <Fact>
    Public Sub ExportTableOfAnUnknownTableIsAnError()
        Dim file As String = Path.Combine(NewDir("exportunknown"), "none.csv")
        Using plugin As pluginDatabase.comClass = NewPlugin("ExportTable")
            Dim args As String() = ExportData("no_such_table058", file)
            pluginDatabase.modExportTable.RunExportTable(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("Error executing query", ErrorMessage(plugin))
            Assert.Contains("no_such_table058", ErrorMessage(plugin))
            Assert.False(IO.File.Exists(file))
        End Using
    End Sub

    <Fact>
    Public Sub ExportTableScriptsTheLengthOfABinaryColumn()
        Sql("DROP TABLE IF EXISTS keys058; CREATE TABLE keys058 (id INT NOT NULL, hash BINARY(16) NOT NULL);")
        Using plugin As pluginDatabase.comClass = NewPlugin("ExportTable")
            Dim args As String() = Data(16, "sql", 17, Dsn, 19, DbUser, 20, DbPassword, 22, "1", 23, "<ddl>", 27, "ODBC", 29, "keys058")
            pluginDatabase.modExportTable.RunExportTable(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Dim ddl As String = pluginDatabase.modCommon.gUpdatedVariables.Select("varName = '<ddl>'")(0)("varValue").ToString()
        Assert.Contains("[hash] [binary](16) NOT NULL", ddl)
    End Sub

    ''' <summary>
    ''' Configuration 58 in the store of the shipped schema (XMLEXPORT.sql): one customer element per row of
    ''' recordset 1, with an empty field written as an empty element.
    ''' </summary>
    <Fact>
    Public Sub XMLexportBuildsTheFileFromTheStoredConfiguration()
        Sql(IO.File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "XMLEXPORT.sql")))
        Sql("DELETE FROM TAGTREE WHERE DatabaseID = 58; DELETE FROM IDLIST WHERE DatabaseID = 58;
             INSERT INTO IDLIST (DatabaseID, Description) VALUES (58, 'customers');")
        Dim lines As String(,) = {{"1", "<?xml version=""1.0""?>"}, {"1", "<customers>"},
                                  {"2", "QUERY:1:SELECT id, name, city FROM customers058 ORDER BY id"},
                                  {"2", "<customer id=""{1!id}"">"}, {"3", "<name>{1!name}</name>"}, {"3", "<city>{1!city}</city>"},
                                  {"2", "</customer>"}, {"2", "MOVENEXT:1"}, {"1", "</customers>"}}
        For i As Integer = 0 To lines.GetLength(0) - 1
            Sql("INSERT INTO TAGTREE (DatabaseID, rIndex, `Offset`, Tag) VALUES (58, @i, @o, @t)",
                New MySqlParameter("@i", i + 1), New MySqlParameter("@o", CInt(lines(i, 0))), New MySqlParameter("@t", lines(i, 1)))
        Next
        Dim file As String = Path.Combine(NewDir("xmlexport"), "customers.xml")
        Using plugin As pluginDatabase.comClass = NewPlugin("XMLexport")
            Dim args As String() = Data(1, Dsn, 2, DbUser, 3, DbPassword, 5, file, 6, "58", 7, "ODBC")
            pluginDatabase.modXMLexport.RunXMLexport(args, args)
            Assert.False(plugin.RunError, ErrorMessage(plugin))
        End Using
        Dim customers = XDocument.Load(file).Root.Elements("customer").ToArray()
        Assert.Equal({"1", "2", "3"}, customers.Select(Function(c) c.Attribute("id").Value))
        Assert.Equal({"Alice", "Bob", "Carl"}, customers.Select(Function(c) c.Element("name").Value))
        Assert.Equal({"Oslo", "", "Bergen"}, customers.Select(Function(c) c.Element("city").Value))
        Assert.Contains("   <customer id=""1"">", IO.File.ReadAllLines(file))
    End Sub

    <Fact>
    Public Sub XMLexportWithoutAConfigurationIsAnError()
        Dim file As String = Path.Combine(NewDir("xmlnone"), "none.xml")
        Using plugin As pluginDatabase.comClass = NewPlugin("XMLexport")
            Dim args As String() = Data(1, Dsn, 5, file, 6, "0", 7, "ODBC")
            pluginDatabase.modXMLexport.RunXMLexport(args, args)
            Assert.True(plugin.RunError)
            Assert.Contains("No valid XML Configuration selected", ErrorMessage(plugin))
            Assert.False(IO.File.Exists(file))
        End Using
    End Sub

End Class
