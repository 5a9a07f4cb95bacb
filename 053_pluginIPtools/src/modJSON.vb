' Imports a JSON file into the shared gRecordData table and, on completion or when no columns are
' found, publishes it through gSettingsRuntime for posting. RunJSON picks the path from Data(1):
' "NEW" uses Newtonsoft's SelectTokens, where CreateRecordSetNew and AddColumn derive string
' columns from the first child of each matched token and record path keys in cellInfo, then
' SetCell walks each child with the same rules to fill one row. Any other value uses the IPWorks
' Json parser, where CreateRecordSetLegacy builds columns, myColumnList and bOneLevel before
' RunJSON walks XPath positions. Column building must run first, since it resets the module state
' the row fillers read.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module modJSON

  ''' <summary>
  ''' Created fresh for each legacy import; CreateRecordSetLegacy and RunJSON both move its XPath
  ''' cursor, so they must use the same instance in that order.
  ''' </summary>
  Private myJSON As nsoftware.IPWorks.Json
  ''' <summary>
  ''' Names are wrapped in "::" delimiters, e.g. "::id::name::", so a lookup of "::name::" cannot
  ''' match inside "::surname::".
  ''' </summary>
  Private myColumnList As String = "::"
  ''' <summary>
  ''' True only when CreateRecordSetLegacy took column names straight from the root's children;
  ''' RunJSON then builds a single row instead of one row per child.
  ''' </summary>
  Private bOneLevel As Boolean = False
  Private iColumn As Integer = 1

  Private columnList As String = "::"
  ''' <summary>
  ''' Maps an index-free JSON path (the key) to its clsCellInfo, letting SetCell find the column
  ''' that AddColumn created for any row.
  ''' </summary>
  Private cellInfo As New Collection

  ''' <summary>
  ''' Pairs a generated column name with the path key it was derived from.
  ''' </summary>
  Private Class clsCellInfo
    Public myColumnName As String
    Public myKey As String
    Public Sub New()
      myColumnName = ""
      myKey = ""
    End Sub
  End Class

  '--- import JSON data to recordset
  '--- Data(0) = "command"
  '--- Data(1) = "NEW" ' CreateNew|-empty-
  '--- Data(2) = "JSON Path" ' filename (full path)
  '--- Data(3) = "XML-Path" ' JSON path
  '--- Data(4) = "JSON Path query" ' JSON path query [eg. $.events.event]
  '--- Data(5) = "RecordSet Data Name" ' recordset name to store JSON data
  '--- Data(6) = "RecordSet Table Name" ' recordset table name to store JSON data
  '--- Data(7) = "FloatParseHandling" ' FloatParseHandling
  Friend Sub RunJSON(ByVal Data() As String)

    Try

      ' Only the exact text "Double" selects double parsing below; an empty or any other value
      ' yields Decimal.
      If Data(7) = "" Then Data(7) = "Decimal"

      Select Case Data(1)

        Case "NEW" ' new implementation

          LogMessage("-- Importing JSON data from file [" & Data(2) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
          LogMessage(" • FloatParseHandling: " & Data(7), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
          LogMessage(" • parsing data...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

          ' The file is read twice: once here to derive columns, then again below to fill rows. If
          ' no columns were found, the recordset name and PostRecordData are still published with
          ' the empty table, and the import stops.
          If Not CreateRecordSetNew(jsonfile:=Data(2), jsonpathquery:=Data(4)) Then
            gSettingsRuntime.Rows(0)("RecordDataName") = Data(5)
            If Data(6) <> "" Then gSettingsRuntime.Rows(0)("RecordDataTableName") = Data(6)
            gSettingsRuntime.Rows(0)("PostRecordData") = True
            Exit Sub
          End If

          If Data(6) = "" Then
            LogMessage(" • created recordset [" & Data(5) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
          Else
            LogMessage(" • created recordset [" & Data(5) & "#" & Data(6) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
          End If

          Dim xp As String = Data(4)
          Using sr As New StreamReader(Data(2))
            Using reader As New JsonTextReader(sr)
              ' The match is case-sensitive, so "double" also falls to Decimal.
              Select Case Data(7)
                Case "Double"
                  reader.FloatParseHandling = FloatParseHandling.Double
                Case Else
                  reader.FloatParseHandling = FloatParseHandling.Decimal
              End Select

              ' Each matched token's children become rows; e.g. a query matching an array of three
              ' objects adds three rows, each filled by SetCell from one object.
              Dim searchResults As IEnumerable(Of JToken) = JToken.Load(reader).SelectTokens(xp)
              For Each result As JToken In searchResults
                If result.HasValues Then
                  Dim newRow As DataRow
                  Dim cells As JEnumerable(Of JToken) = result.Children()
                  For Each cell As JToken In cells
                    ' Every child gets its own row even if none of its values match a known
                    ' column.
                    newRow = gRecordData.NewRow
                    SetCell(cell, newRow)
                    gRecordData.Rows.Add(newRow)
                  Next cell
                End If
              Next result
            End Using
          End Using

        Case Else ' old implementation < ipworks!

          myJSON = New nsoftware.IPWorks.Json

          With myJSON

            LogMessage("-- Importing JSON data from file [" & Data(2) & "] using legacy driver...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            LogMessage(" • parsing data...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            ' The file must be parsed before CreateRecordSetLegacy can query XPath positions.
            .InputFile = Data(2)
            .Parse()

            If Not CreateRecordSetLegacy(rootPath:=Data(4)) Then
              gSettingsRuntime.Rows(0)("RecordDataName") = Data(5)
              If Data(6) <> "" Then gSettingsRuntime.Rows(0)("RecordDataTableName") = Data(6)
              gSettingsRuntime.Rows(0)("PostRecordData") = True
              Exit Sub
            End If

            If Data(6) = "" Then
              LogMessage(" • created recordset [" & Data(5) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            Else
              LogMessage(" • created recordset [" & Data(5) & "#" & Data(6) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            End If

            LogMessage(" • importing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            ' Rows come from the children of the first match (Data(4) & "[1]") and cells from each
            ' row's children; e.g. r = 2, c = 3 gives the path Data(4) & "[1]/[2]/[3]".
            If Not bOneLevel Then

              .XPath = Data(4) & "[1]"

              Dim rowCount As Integer = .XChildren.Count
              For r As Integer = 1 To rowCount
                Dim myRow As DataRow = gRecordData.NewRow()
                .XPath = Data(4) & "[1]/[" & r.ToString() & "]"
                Dim colCount As Integer = .XChildren.Count
                For c As Integer = 1 To colCount
                  .XPath = Data(4) & "[1]/[" & r.ToString() & "]/[" & c.ToString() & "]"
                  ' Unnamed elements are placed by position in "Col1", "Col2" and so on. A named
                  ' cell absent from myColumnList, or a position beyond the columns found in the
                  ' first row, is dropped.
                  If .XElement.Trim() = "" Then
                    If myColumnList.Contains("::" & "Col" & c.ToString() & "::") Then
                      ' Trimming Chr(34) removes surrounding double quotes from the element text.
                      myRow("Col" & c.ToString()) = .XText.Trim(Chr(34))
                    End If
                  Else
                    If myColumnList.Contains("::" & .XElement & "::") Then
                      myRow(.XElement) = .XText.Trim(Chr(34))
                    End If
                  End If
                Next c
                gRecordData.Rows.Add(myRow)
              Next r

            Else

              ' One-level data yields exactly one row, whose cells are the root path's children.
              Dim myRow As DataRow = gRecordData.NewRow()
              .XPath = Data(4)
              Dim colCount As Integer = .XChildren.Count
              For c As Integer = 1 To colCount
                .XPath = Data(4) & "/[" & c.ToString() & "]"
                If .XElement.ToString() = "" Then
                  If myColumnList.Contains("::" & "Col" & c.ToString() & "::") Then
                    myRow("Col" & c.ToString()) = .XText.Trim(Chr(34))
                  End If
                Else
                  If myColumnList.Contains("::" & .XElement & "::") Then
                    myRow(.XElement) = .XText.Trim(Chr(34))
                  End If
                End If
              Next c
              gRecordData.Rows.Add(myRow)

            End If

          End With

      End Select

      ' Publishing the name and setting PostRecordData here marks the filled table for posting; an
      ' exception skips this, since the Catch only logs.
      gSettingsRuntime.Rows(0)("RecordDataName") = Data(5)
      If Data(6) <> "" Then gSettingsRuntime.Rows(0)("RecordDataTableName") = Data(6)
      gSettingsRuntime.Rows(0)("PostRecordData") = True

      LogMessage(" • " & gRecordData.Rows.Count.ToString() & " records saved to recordset", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
      LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

    Catch ex As Exception
      LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
    End Try

  End Sub

  ''' <summary>
  ''' Reports True only when at least one column was derived; any exception is logged and yields
  ''' False.
  ''' </summary>
  Private Function CreateRecordSetNew(ByVal jsonfile As String, ByVal jsonpathquery As String) As Boolean
    Try
      ' Both the table and the key map are replaced so columns from a previous import cannot leak
      ' into this one.
      gRecordData = New DataTable
      cellInfo = New Collection

      Using sr As New StreamReader(jsonfile)
        Using reader As New JsonTextReader(sr)
          Dim searchResults As IEnumerable(Of JToken) = JToken.Load(reader).SelectTokens(jsonpathquery)
          For Each result As JToken In searchResults
            If result.HasValues Then
              ' Only the first child of each matched token shapes the columns; values present only
              ' in later children have no column and are dropped by SetCell.
              For Each first As JToken In result.Children()
                ' first property in each object is OK
                AddColumn(first)
                Exit For
              Next first
            End If
          Next result
        End Using
      End Using

      LogMessage(" • found " & gRecordData.Columns.Count.ToString() & " columns in [" & jsonpathquery & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

      If gRecordData.Columns.Count = 0 Then
        LogMessage(">>> WARNING: no valid data found!", LogMessageEnum.eWarning, True)
        Return False
      Else
        Return True
      End If

    Catch ex As Exception
      LogMessage(">>> ERROR in CreateRecordSetNew: " & ex.Message, LogMessageEnum.eError, True)
    End Try
    Return False
  End Function

  ''' <summary>
  ''' Recurses down to scalar values: object properties are walked in order, arrays contribute only
  ''' their first item, and other token types add nothing.
  ''' </summary>
  Private Sub AddColumn(token As JToken)
    Dim key As String
    Dim columnName As String

    If token IsNot Nothing Then
      If TypeOf token Is JValue Then
        ' value in array or object property value
        key = Regex.Replace(token.Path, "\[[^\[]+\]", "")
        columnName = Regex.Replace(token.Path, "\[[^\[]+\]", "").Replace(".", "_")
        If columnName.StartsWith("_") Then
          columnName = columnName.Substring(1, columnName.Length - 1)
        End If
        ' A later value with the same index-free name already has its column and is skipped.
        If Not cellInfo.Contains(key) Then
          ' All columns are strings; SetCell stores each value's text.
          gRecordData.Columns.Add(New DataColumn(columnName, System.Type.GetType("System.String")))
          ' The key doubles as the Collection key, and Collection key matching ignores case, so
          ' "Name" and "name" share one column.
          cellInfo.Add(New clsCellInfo With {.myColumnName = columnName, .myKey = key}, key)
        End If
      ElseIf TypeOf token Is JObject Then
        ' JSON object
        Dim prop As JProperty
        Dim theObject As JObject = token
        For Each prop In theObject.Properties
          AddColumn(prop.Value)
        Next prop

      ElseIf TypeOf token Is JArray Then
        ' JSON array
        Dim firstItem As JToken
        Dim theArray As JArray = token
        ' An empty array throws here; the exception reaches CreateRecordSetNew's handler, which
        ' logs it and returns False.
        firstItem = theArray(0)
        AddColumn(firstItem)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Mirrors AddColumn's walk so each value produces the same index-free key, which then selects
  ''' the target column in myRow.
  ''' </summary>
  Private Sub SetCell(token As JToken, ByRef myRow As DataRow)
    Dim key As String = ""
    If token IsNot Nothing Then
      Try
        If TypeOf token Is JValue Then
          key = Regex.Replace(token.Path, "\[[^\[]+\]", "")
          Try
            ' A key with no recorded column makes the lookup throw; the inner Catch silently drops
            ' that value and keeps filling the row.
            myRow(CType(cellInfo.Item(key), clsCellInfo).myColumnName) = token.ToString
          Catch ex As Exception
          End Try
        ElseIf TypeOf token Is JObject Then
          Dim prop As JProperty
          Dim theObject As JObject = token
          For Each prop In theObject.Properties
            SetCell(prop.Value, myRow)
          Next prop
        ElseIf TypeOf token Is JArray Then
          Dim firstItem As JToken
          Dim theArray As JArray = token
          ' An empty array throws here and is logged by the outer Catch; key is still empty then,
          ' because only the value branch sets it.
          firstItem = theArray(0)
          SetCell(firstItem, myRow)
        End If
      Catch ex As Exception
        LogMessage(">>> ERROR in SetCell: " & ex.Message & "[" & key & "]", LogMessageEnum.eError, True)
      End Try
    End If
  End Sub

  '--- create recordset for JSON data
  Private Function CreateRecordSetLegacy(ByVal rootPath As String) As Boolean
    ' Columns come from the children of the first element of the first match (rootPath &
    ' "[1]/[1]"). If that yields none, the root's own children are used and bOneLevel records that
    ' mode for RunJSON.
    Try
      gRecordData = New DataTable()
      ' Resetting the list and mode keeps a previous import's columns from being matched in this
      ' run.
      myColumnList = "::"
      bOneLevel = False
      With myJSON
        .XPath = rootPath
        ' If the root or its first match has no children, nothing is added and the function
        ' reports False below.
        If .XChildren.Count > 0 Then
          .XPath = rootPath & "[1]"
          If .XChildren.Count > 0 Then
            .XPath = rootPath & "[1]/[1]"
            Dim colCount As Integer = .XChildren.Count
            For c As Integer = 1 To colCount
              .XPath = rootPath & "[1]/[1]/[" & c.ToString() & "]"
              ' Elements without a name get positional names, matching the "Col" & c lookup in
              ' RunJSON.
              If .XElement.Trim() = "" Then
                gRecordData.Columns.Add(New DataColumn("Col" & c.ToString(), System.Type.GetType("System.String")))
                myColumnList = myColumnList & "Col" & c.ToString() & "::"
              Else
                gRecordData.Columns.Add(New DataColumn(.XElement.Trim(), System.Type.GetType("System.String")))
                myColumnList = myColumnList & .XElement.Trim() & "::"
              End If
            Next c
            ' Reached when the first match's first element has no children, e.g. a match that is a
            ' list of plain values.
            If gRecordData.Columns.Count = 0 Then
              .XPath = rootPath
              colCount = .XChildren.Count
              For c As Integer = 1 To colCount
                .XPath = rootPath & "/[" & c.ToString() & "]"
                If .XElement.Trim() = "" Then
                  gRecordData.Columns.Add(New DataColumn("Col" & c.ToString(), System.Type.GetType("System.String")))
                  myColumnList = myColumnList & "Col" & c.ToString() & "::"
                Else
                  gRecordData.Columns.Add(New DataColumn(.XElement.Trim(), System.Type.GetType("System.String")))
                  myColumnList = myColumnList & .XElement.Trim() & "::"
                End If
              Next c
              ' bOneLevel becomes True only when this fallback actually produced columns.
              bOneLevel = gRecordData.Columns.Count > 0
              If bOneLevel Then
                LogMessage(" • found " & gRecordData.Columns.Count.ToString() & " entities in [" & rootPath & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
              End If
            Else
              LogMessage(" • found " & gRecordData.Columns.Count.ToString() & " columns in [" & rootPath & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            End If
          End If
        End If
      End With

      If gRecordData.Columns.Count = 0 Then
        LogMessage(">>> WARNING: no valid data found!", LogMessageEnum.eWarning, True)
        Return False
      Else
        Return True
      End If

    Catch ex As Exception
      LogMessage(">>> ERROR in CreateRecordSetLegacy: " & ex.Message, LogMessageEnum.eError, True)
    End Try
    Return False
  End Function

End Module
