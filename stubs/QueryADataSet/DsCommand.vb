' Stand-in for QueryADataSet: runs single-table SQL (SELECT/INSERT/UPDATE/DELETE) over the tables of a DataSet through DataTable.Select filter expressions.
Imports System.Data
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace QueryADataSet

    Public Class PrintEventArgs
        Inherits EventArgs
        Public Sub New(statement As String)
            Me.Statement = statement
        End Sub
        Public ReadOnly Property Statement As String
    End Class

    Public Delegate Sub PrintEventHandler(sender As Object, e As PrintEventArgs)

    Public NotInheritable Class DsCommand

        Private Const Opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        ''' <summary>Raised with each statement before it runs.</summary>
        Public Shared Event Print As PrintEventHandler

        ''' <summary>Runs a SELECT and returns its rows as a new table.</summary>
        Public Shared Function ExecuteToTable(ByVal sql As String, ByVal ds As DataSet) As DataTable
            sql = sql.Trim().TrimEnd(";"c)
            RaiseEvent Print(Nothing, New PrintEventArgs(sql))
            Dim m As Match = Regex.Match(sql, "^select\s+(?<distinct>distinct\s+)?(?:top\s+(?<top>\d+)\s+)?(?<cols>.+?)\s+from\s+(?<table>\S+)(?:\s+(?:as\s+)?(?<alias>(?!where\b|order\b)\w+))?(?:\s+where\s+(?<where>.+?))?(?:\s+order\s+by\s+(?<order>.+))?$", Opt)
            If Not m.Success Then Throw New NotSupportedException("Unsupported query: " & sql)
            Dim source As DataTable = FindTable(ds, m.Groups("table").Value)
            Dim prefix As String = m.Groups("alias").Value
            Dim rows As DataRow() = source.Select(Filter(m.Groups("where").Value, source.TableName, prefix), Filter(m.Groups("order").Value, source.TableName, prefix))

            Dim result As New DataTable(source.TableName)
            Dim cols As String = m.Groups("cols").Value.Trim()
            If Regex.IsMatch(cols, "^count\s*\(\s*\*\s*\)(\s+as\s+(\w+))?$", Opt) Then
                Dim name As String = Regex.Match(cols, "as\s+(\w+)$", Opt).Groups(1).Value
                result.Columns.Add(If(name = "", "Count", name), GetType(Integer))
                result.Rows.Add(rows.Length)
                Return result
            End If

            Dim picks As New List(Of KeyValuePair(Of String, String))  ' source column, result name
            For Each part As String In SplitList(cols)
                Dim p As String = part.Trim()
                If p = "*" OrElse p.EndsWith(".*") Then
                    For Each c As DataColumn In source.Columns
                        picks.Add(New KeyValuePair(Of String, String)(c.ColumnName, c.ColumnName))
                    Next
                Else
                    Dim a As Match = Regex.Match(p, "^(?<src>.+?)(?:\s+as)?\s+(?<name>\[[^\]]+\]|\w+)$", Opt)
                    Dim src As String = Unquote(If(a.Success, a.Groups("src").Value, p), source.TableName, prefix)
                    Dim name As String = If(a.Success, Unquote(a.Groups("name").Value, "", ""), src)
                    If Not source.Columns.Contains(src) Then Throw New ArgumentException("Unknown column: " & src)
                    picks.Add(New KeyValuePair(Of String, String)(src, name))
                End If
            Next
            For Each pick In picks
                result.Columns.Add(pick.Value, source.Columns(pick.Key).DataType)
            Next
            Dim seen As New HashSet(Of String)
            Dim top As Integer = If(m.Groups("top").Success, Integer.Parse(m.Groups("top").Value), Integer.MaxValue)
            For Each row As DataRow In rows
                If result.Rows.Count >= top Then Exit For
                Dim values As Object() = picks.Select(Function(pk) row(pk.Key)).ToArray()
                If m.Groups("distinct").Success AndAlso Not seen.Add(String.Join(ChrW(1), values.Select(Function(v) Convert.ToString(v, CultureInfo.InvariantCulture)))) Then Continue For
                result.Rows.Add(values)
            Next
            Return result
        End Function

        ''' <summary>Runs INSERT, UPDATE or DELETE and returns the number of rows touched.</summary>
        Public Shared Function ExecuteNonQuery(ByVal sql As String, ByVal ds As DataSet) As Integer
            sql = sql.Trim().TrimEnd(";"c)
            RaiseEvent Print(Nothing, New PrintEventArgs(sql))
            Dim m As Match = Regex.Match(sql, "^delete\s+(?:from\s+)?(?<table>\S+)(?:\s+where\s+(?<where>.+))?$", Opt)
            If m.Success Then
                Dim t As DataTable = FindTable(ds, m.Groups("table").Value)
                Dim rows As DataRow() = t.Select(Filter(m.Groups("where").Value, t.TableName, ""))
                For Each r As DataRow In rows
                    t.Rows.Remove(r)
                Next
                Return rows.Length
            End If
            m = Regex.Match(sql, "^update\s+(?<table>\S+)\s+set\s+(?<set>.+?)(?:\s+where\s+(?<where>.+))?$", Opt)
            If m.Success Then
                Dim t As DataTable = FindTable(ds, m.Groups("table").Value)
                Dim rows As DataRow() = t.Select(Filter(m.Groups("where").Value, t.TableName, ""))
                Dim assignments = SplitList(m.Groups("set").Value).Select(Function(a) a.Split(New Char() {"="c}, 2)).ToList()
                For Each r As DataRow In rows
                    For Each a In assignments
                        Dim col As String = Unquote(a(0).Trim(), t.TableName, "")
                        r(col) = Value(a(1).Trim(), t.Columns(col).DataType, r)
                    Next
                Next
                Return rows.Length
            End If
            m = Regex.Match(sql, "^insert\s+into\s+(?<table>\S+)\s*(?:\((?<cols>[^)]*)\))?\s*values\s*\((?<values>.*)\)$", Opt)
            If m.Success Then
                Dim t As DataTable = FindTable(ds, m.Groups("table").Value)
                Dim values As List(Of String) = SplitList(m.Groups("values").Value)
                Dim cols As List(Of String) = If(m.Groups("cols").Success, SplitList(m.Groups("cols").Value).Select(Function(c) Unquote(c.Trim(), t.TableName, "")).ToList(), t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToList())
                Dim row As DataRow = t.NewRow()
                For i As Integer = 0 To cols.Count - 1
                    row(cols(i)) = Value(values(i).Trim(), t.Columns(cols(i)).DataType, row)
                Next
                t.Rows.Add(row)
                Return 1
            End If
            Throw New NotSupportedException("Unsupported statement: " & sql)
        End Function

        Private Shared Function FindTable(ByVal ds As DataSet, ByVal name As String) As DataTable
            name = name.Trim("["c, "]"c)
            For Each t As DataTable In ds.Tables
                If String.Equals(t.TableName, name, StringComparison.OrdinalIgnoreCase) Then Return t
            Next
            Throw New ArgumentException("Unknown table: " & name)
        End Function

        ''' <summary>SQL condition or ORDER BY list to DataTable.Select syntax: table prefixes dropped, != as &lt;&gt;.</summary>
        Private Shared Function Filter(ByVal text As String, ByVal table As String, ByVal prefix As String) As String
            If text.Trim() = "" Then Return ""
            For Each p In {table, prefix}
                If p <> "" Then text = Regex.Replace(text, "(?<![\w'])\[?" & Regex.Escape(p) & "\]?\.", "", RegexOptions.IgnoreCase)
            Next
            Return text.Replace("!=", "<>")
        End Function

        Private Shared Function Unquote(ByVal name As String, ByVal table As String, ByVal prefix As String) As String
            name = Filter(name, table, prefix).Trim()
            Return name.Trim("["c, "]"c, """"c, "`"c)
        End Function

        ''' <summary>A literal ('text', number, NULL) or the value of another column of the row.</summary>
        Private Shared Function Value(ByVal text As String, ByVal type As Type, ByVal row As DataRow) As Object
            If text.Equals("null", StringComparison.OrdinalIgnoreCase) Then Return DBNull.Value
            If text.StartsWith("'") AndAlso text.EndsWith("'") AndAlso text.Length >= 2 Then
                text = text.Substring(1, text.Length - 2).Replace("''", "'")
            ElseIf row.Table.Columns.Contains(text.Trim("["c, "]"c)) Then
                Return row(text.Trim("["c, "]"c))
            End If
            Return Convert.ChangeType(text, type, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Splits on commas that are outside quotes and brackets.</summary>
        Private Shared Function SplitList(ByVal text As String) As List(Of String)
            Dim parts As New List(Of String)
            Dim depth As Integer = 0, quoted As Boolean = False, start As Integer = 0
            For i As Integer = 0 To text.Length - 1
                Select Case text(i)
                    Case "'"c : quoted = Not quoted
                    Case "("c, "["c : If Not quoted Then depth += 1
                    Case ")"c, "]"c : If Not quoted Then depth -= 1
                    Case ","c
                        If Not quoted AndAlso depth = 0 Then parts.Add(text.Substring(start, i - start)) : start = i + 1
                End Select
            Next
            parts.Add(text.Substring(start))
            Return parts
        End Function

    End Class

End Namespace
