' Builds SQL Server DDL scripts for tables, views, stored procedures, functions, triggers, and
' indexes with primary keys, by reading each definition back from a live database and storing each
' script in a named variable through Save2Variable. RunScriptObject opens one
' DatabaseSQLSERVERexport connection from the positional Data array. It then runs, in a fixed
' order and on that same connection, each object section whose flag slot holds "1". The index
' section collects one clsIndex per index in the module-level collection cIndexes, and indexExists
' reads that collection to tell new index names from ones already seen. A failed query inside a
' section is logged and the later sections still run, while any exception ends the whole run and
' the Finally block closes the connection.
Option Strict On
Option Explicit On
Module modScriptObject

  <System.Runtime.InteropServices.ComVisible(False)>
  Private Class clsIndex
    Public Name As String
    Public Unique As Boolean = False
    Public PrimaryKey As Boolean = False
    Public isClustered As Boolean = False
    ''' <summary>
    ''' Kept as the trimmed text of the fill_factor column and converted with CInt only when the
    ''' script is written, where only a value above zero is emitted.
    ''' </summary>
    Public FillFactor As String
    ''' <summary>
    ''' Holds the key columns as a colon-separated run such as "Id] ASC:Name] DESC:"; each piece
    ''' lacks its opening bracket, which the writers add, and the trailing colon leaves an empty
    ''' last piece that they skip.
    ''' </summary>
    Public Columns As String
    Public isPadded As Boolean = False
    Public IgnoreDupKey As Boolean = False
    Public AllowRowLocks As Boolean = True
    Public AllowPageLocks As Boolean = True
  End Class

  ''' <summary>
  ''' Shared by RunScriptObject and indexExists and keyed by index name; it is replaced with a new
  ''' Collection at the start of each index export and set to Nothing afterwards, so indexExists can
  ''' only find entries while an export is filling it.
  ''' </summary>
  Private cIndexes As Collection = New Collection

  ''' <summary>
  ''' Data is positional: slots 1 to 6 hold the connection settings; tables use 7 to 11 (flag, name,
  ''' output, two guard flags), views 12 to 16, procedures 17 to 19, functions 20 to 22, triggers 23
  ''' to 25, and indexes 26 to 30 (flag, table, output, drop flag, name pattern). Output variable
  ''' names are taken from DataOrg at the output slot.
  ''' </summary>
  Friend Sub RunScriptObject(ByVal Data() As String, ByVal DataOrg() As String)
    'define variables
    Dim oDatabaseSQLSERVERexport As New DatabaseSQLSERVERexport
    Dim tmpText As String = ""

    Try
      'log
      LogMessage("-- Export SQL statement", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
      LogMessage(" " & ChrW(&H2022) & " opening database Server=" & Data(1) & " [SQLserver]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

      'set database parameters...
      oDatabaseSQLSERVERexport.Server = Data(1)
      oDatabaseSQLSERVERexport.Database = Data(2)
      oDatabaseSQLSERVERexport.Username = Data(3)
      oDatabaseSQLSERVERexport.Password = Data(4)
      ' CBool on a string slot accepts text such as "True", "False" or a number; any other text
      ' throws, and the Catch block logs it and ends the run.
      oDatabaseSQLSERVERexport.UseLogonIdentity = CBool(Data(5))
      oDatabaseSQLSERVERexport.PersisSecurityInfo = CBool(Data(6))

      'open database.
      If oDatabaseSQLSERVERexport.Open = True Then
        ' Each section tests its own flag slot for exactly "1", so any other value, including an
        ' empty string, skips it; several sections can run in one call and each one writes its own
        ' variable.
        If Data(7) = "1" Then

          'TABLES...

          'log
          LogMessage(" " & ChrW(&H2022) & " exporting CREATE TABLE statement for table [" & Data(8) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

          'clear variables
          tmpText = ""

          'DROP/CREATE?
          If Data(10) = "1" Or Data(11) = "1" Then

            'if DROP only...
            If Data(10) = "1" Then
              ' With slot 10 set, the IF NOT EXISTS guard ends in a line break and a tab, so the
              ' CREATE TABLE appended next becomes the guarded statement and the table is created
              ' only if it is missing. Slot 10 is tested first, so it wins when slots 10 and 11
              ' are both "1".
              tmpText = "IF NOT EXISTS (SELECT * FROM [dbo].[sysobjects] WHERE [id] = OBJECT_ID(N'[dbo].[" & Data(8) & "]') AND OBJECTPROPERTY(id, N'IsUserTable') = 1)" & vbNewLine & vbTab
            Else
              ' With only slot 11 set, an existing user table of that name is dropped, and the
              ' unguarded CREATE TABLE follows it.
              tmpText = "IF EXISTS (SELECT * FROM [dbo].[sysobjects] WHERE [id] = OBJECT_ID(N'[dbo].[" & Data(8) & "]') AND OBJECTPROPERTY(id, N'IsUserTable') = 1) DROP TABLE [dbo].[" & Data(8) & "];" & vbNewLine
            End If
          End If

          'add start of table
          tmpText = tmpText & "CREATE TABLE [dbo].[" & Data(8) & "] (" & vbNewLine

          'get table properties from source...
          If oDatabaseSQLSERVERexport.Query("SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = N'" & Replace(Data(8), "'", "''") & "'") = True Then

            'add column properties...
            Do While oDatabaseSQLSERVERexport.Read.Read = True

              'column name
              tmpText = tmpText & vbTab & vbTab & "[" & oDatabaseSQLSERVERexport.Read.Item("COLUMN_NAME").ToString & "] [" & oDatabaseSQLSERVERexport.Read.Item("DATA_TYPE").ToString & "]"

              'add correct size/scale
              Dim tmpMaxLength As String = oDatabaseSQLSERVERexport.Read.Item("CHARACTER_MAXIMUM_LENGTH").ToString
              ' INFORMATION_SCHEMA reports -1 as the length of (max) types, so an nvarchar(max)
              ' column is written as [nvarchar](MAX) rather than (-1).
              If tmpMaxLength = "-1" Then
                tmpMaxLength = "MAX"
              End If
              Select Case oDatabaseSQLSERVERexport.Read.Item("DATA_TYPE").ToString
                ' Only the listed types get a size suffix, for example "[Name] [nvarchar](50) NOT
                ' NULL,"; types not named here, such as int, are written without parentheses.
                Case "char", "nchar", "nvarchar", "varchar", "varbinary", "binary"
                  tmpText = tmpText & "(" & tmpMaxLength & ")"
                Case "datetime2", "datetimeoffset", "time"
                  tmpText = tmpText & "(" & oDatabaseSQLSERVERexport.Read.Item("DATETIME_PRECISION").ToString & ")"
                ' Precision and scale are written together, so a column reported with precision 18
                ' and scale 2 becomes [decimal](18,2).
                Case "decimal", "numeric"
                  tmpText = tmpText & "(" & oDatabaseSQLSERVERexport.Read.Item("NUMERIC_PRECISION").ToString & "," & oDatabaseSQLSERVERexport.Read.Item("NUMERIC_SCALE").ToString & ")"
              End Select

              'add removed size/scale
              Dim tmpNOTNULL As String = " NOT NULL"
              ' Any IS_NULLABLE value other than "YES" produces NOT NULL.
              If oDatabaseSQLSERVERexport.Read.Item("IS_NULLABLE").ToString = "YES" Then
                tmpNOTNULL = " NULL"
              End If

              'add
              tmpText = tmpText & tmpNOTNULL & "," & vbNewLine
            Loop

            'add end of table
            If tmpText.EndsWith("," & vbNewLine) = False Then
              ' Every column line ends with a comma and a newline, while the CREATE TABLE header
              ' ends with "(" and a newline, so this test fails exactly when the query returned no
              ' rows; in that case nothing is saved.
              LogMessage(">>> ERROR: no columns found for table [" & Data(8) & "]", LogMessageEnum.eError, True)
            Else
              ' Cutting three characters removes the last comma plus the two-character vbNewLine,
              ' so "[Id] [int] NOT NULL," followed by a newline becomes "[Id] [int] NOT NULL"
              ' followed by a newline, a tab and ");".
              tmpText = tmpText.Substring(0, tmpText.Length - 3) & vbNewLine & vbTab & ");"

              'save 2 var.
              Save2Variable(DataOrg(9), tmpText)
              LogMessage(" " & ChrW(&H2022) & " statement exported to variable " & DataOrg(9), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

          Else
            'error...
            LogMessage(">>> ERROR: " & oDatabaseSQLSERVERexport.ErrorMessage, LogMessageEnum.eError, True)
          End If
        End If

        'VIEWS...
        If Data(12) = "1" Then

          'log
          LogMessage(" " & ChrW(&H2022) & " exporting CREATE VIEW statement for view [" & Data(13) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

          'clear variables
          tmpText = ""

          'DROP/CREATE?
          If Data(15) = "1" Or Data(16) = "1" Then

            'if DROP only...
            If Data(15) = "1" Then
              ' The view guards check only the object id, without the user-table test used for
              ' tables; slot 15 again takes precedence over slot 16 and makes the creation
              ' conditional.
              tmpText = "IF NOT EXISTS (SELECT * FROM [dbo].[sysobjects] WHERE [id] = OBJECT_ID(N'[dbo].[" & Data(13) & "]'))" & vbNewLine & vbTab
            Else
              tmpText = "IF EXISTS (SELECT * FROM [dbo].[sysobjects] WHERE [id] = OBJECT_ID(N'[dbo].[" & Data(13) & "]')) DROP VIEW [dbo].[" & Data(13) & "];" & vbNewLine
            End If
          End If

          'query
          If oDatabaseSQLSERVERexport.Query("sp_helptext '" & Replace(Data(13), "'", "''") & "'") = True Then
            ' sp_helptext returns the definition as rows in column "text". The rows are joined as
            ' returned, so the original line breaks and indentation are kept.
            Dim tmpDefinition As String = ""
            Do While oDatabaseSQLSERVERexport.Read.Read = True
              tmpDefinition = tmpDefinition & oDatabaseSQLSERVERexport.Read.Item("text").ToString
            Loop

            'remove lastchr
            tmpDefinition = tmpDefinition.TrimEnd
            ' When a guard comes before the definition, the view text is wrapped in EXEC with its
            ' single quotes doubled, because CREATE VIEW must start its own batch and cannot
            ' follow IF directly. Without a guard the definition is emitted bare. For example, 'A'
            ' inside the definition becomes ''A'' inside EXEC(N'...').
            If Data(15) = "1" Or Data(16) = "1" Then tmpDefinition = "EXEC(N'" & Replace(tmpDefinition, "'", "''") & "')"
            tmpText = tmpText & tmpDefinition & ";"

            'save 2 var.
            Save2Variable(DataOrg(14), tmpText)
            LogMessage(" " & ChrW(&H2022) & " statement exported to variable " & DataOrg(14), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

          Else
            'error...
            LogMessage(">>> ERROR: " & oDatabaseSQLSERVERexport.ErrorMessage, LogMessageEnum.eError, True)
          End If
        End If

        'STORED PROCEDURES...
        If Data(17) = "1" Then

          'log
          LogMessage(" " & ChrW(&H2022) & " exporting CREATE PROCEDURE statement for stored-procedure [" & Data(18) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

          'clear variables
          tmpText = ""

          'DROP/CREATE?
          'no option...

          'query
          If oDatabaseSQLSERVERexport.Query("sp_helptext '" & Replace(Data(18), "'", "''") & "'") = True Then
            ' Procedures have no drop/create option; the sp_helptext rows are joined as returned,
            ' trailing whitespace is trimmed, and a semicolon is appended.
            Do While oDatabaseSQLSERVERexport.Read.Read = True
              tmpText = tmpText & oDatabaseSQLSERVERexport.Read.Item("text").ToString
            Loop

            'remove lastchr
            tmpText = tmpText.TrimEnd & ";"

            'save 2 var.
            Save2Variable(DataOrg(19), tmpText)
            LogMessage(" " & ChrW(&H2022) & " statement exported to variable " & DataOrg(19), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

          Else
            'error...
            LogMessage(">>> ERROR: " & oDatabaseSQLSERVERexport.ErrorMessage, LogMessageEnum.eError, True)
          End If
        End If

        'FUNCTIONS...
        If Data(20) = "1" Then

          'log
          LogMessage(" " & ChrW(&H2022) & " exporting CREATE FUNCTION statement for function [" & Data(21) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

          'clear variables
          tmpText = ""

          'DROP/CREATE?
          'no option...

          'query
          If oDatabaseSQLSERVERexport.Query("sp_helptext '" & Replace(Data(21), "'", "''") & "'") = True Then
            ' Functions are joined exactly like procedures, using the name in slot 21, and the
            ' result goes to the variable named by DataOrg at slot 22.
            Do While oDatabaseSQLSERVERexport.Read.Read = True
              tmpText = tmpText & oDatabaseSQLSERVERexport.Read.Item("text").ToString
            Loop

            'remove lastchr
            tmpText = tmpText.TrimEnd & ";"

            'save 2 var.
            Save2Variable(DataOrg(22), tmpText)
            LogMessage(" " & ChrW(&H2022) & " statement exported to variable " & DataOrg(22), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

          Else
            'error...
            LogMessage(">>> ERROR: " & oDatabaseSQLSERVERexport.ErrorMessage, LogMessageEnum.eError, True)
          End If
        End If

        'TRIGGERS...
        If Data(23) = "1" Then

          'log
          LogMessage(" " & ChrW(&H2022) & " exporting CREATE TRIGGER statement for trigger [" & Data(24) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

          'clear variables
          tmpText = ""

          'DROP/CREATE?
          'no option...

          'query
          If oDatabaseSQLSERVERexport.Query("sp_helptext '" & Replace(Data(24), "'", "''") & "'") = True Then
            ' Triggers are joined the same way, using the name in slot 24, and the result goes to
            ' the variable named by DataOrg at slot 25.
            Do While oDatabaseSQLSERVERexport.Read.Read = True
              tmpText = tmpText & oDatabaseSQLSERVERexport.Read.Item("text").ToString
            Loop

            'remove lastchr
            tmpText = tmpText.TrimEnd & ";"

            'save 2 var.
            Save2Variable(DataOrg(25), tmpText)
            LogMessage(" " & ChrW(&H2022) & " statement exported to variable " & DataOrg(25), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

          Else
            'error...
            LogMessage(">>> ERROR: " & oDatabaseSQLSERVERexport.ErrorMessage, LogMessageEnum.eError, True)
          End If
        End If


        'INDEXES...
        If Data(26) = "1" Then

          'log
          LogMessage(" " & ChrW(&H2022) & " exporting CREATE INDEX statement from table [" & Data(27) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

          'variablen vorbereiten
          Dim oIndex As clsIndex = New clsIndex
          ' A fresh collection for each export keeps entries from an earlier call from being
          ' matched by indexExists; oIndex is reused below as both the builder and the loop
          ' variable.
          cIndexes = New Collection
          tmpText = ""

          'get indexes...
          For Each oRow As System.Data.DataRow In oDatabaseSQLSERVERexport.SchemaIndexes(New String() {vbNullString, vbNullString, vbNullString, vbNullString, Data(27)}).Rows

            'datensatz schon eingelesen?
            If indexExists(oRow("INDEX_NAME").ToString) = True Then

              'ist index coalesce?
              If oRow("COLLATION").ToString = "1" Then
                ' Schema rows come one per index column, so a name already in the collection only
                ' extends that entry's column list; COLLATION "1" is written as ASC and any other
                ' value as DESC.
                CType(cIndexes(oRow("INDEX_NAME")), clsIndex).Columns &= oRow("COLUMN_NAME").ToString & "] ASC:"
              Else
                CType(cIndexes(oRow("INDEX_NAME")), clsIndex).Columns &= oRow("COLUMN_NAME").ToString & "] DESC:"
              End If

            Else
              'neuen datensatz anlegen
              oIndex = New clsIndex
              ' The first row seen for an index creates its entry, and its options come from a
              ' separate SYS.INDEXES query on the same connection, matched by index name and by
              ' any object carrying the exported table name.
              oIndex.Name = oRow("INDEX_NAME").ToString

              'get data from other SQL
              If oDatabaseSQLSERVERexport.Query("SELECT * FROM SYS.INDEXES WHERE name='" & Replace(oRow("INDEX_NAME").ToString, "'", "''") & "' AND object_id IN (SELECT object_id FROM SYS.OBJECTS WHERE name=N'" & Replace(Data(27), "'", "''") & "')") = True Then
                ' Only the first matching SYS.INDEXES row is used.
                If oDatabaseSQLSERVERexport.Read.Read = True Then
                  oIndex.PrimaryKey = CBool(oDatabaseSQLSERVERexport.Read.Item("is_primary_key"))
                  oIndex.Unique = CBool(oDatabaseSQLSERVERexport.Read.Item("is_unique"))
                  oIndex.PrimaryKey = CBool(oDatabaseSQLSERVERexport.Read.Item("is_primary_key"))
                  oIndex.IgnoreDupKey = CBool(oDatabaseSQLSERVERexport.Read.Item("ignore_dup_key"))
                  ' IGNORE_DUP_KEY is kept only for unique indexes; a non-unique index is always
                  ' scripted with IGNORE_DUP_KEY = OFF.
                  If oIndex.Unique = False Then oIndex.IgnoreDupKey = False
                  oIndex.isPadded = CBool(oDatabaseSQLSERVERexport.Read.Item("is_padded"))
                  oIndex.AllowRowLocks = CBool(oDatabaseSQLSERVERexport.Read.Item("allow_row_locks"))
                  oIndex.AllowPageLocks = CBool(oDatabaseSQLSERVERexport.Read.Item("allow_page_locks"))
                  oIndex.FillFactor = oDatabaseSQLSERVERexport.Read.Item("fill_factor").ToString.Trim
                  ' After trimming and upper-casing, only NONCLUSTERED gives a nonclustered index;
                  ' any other type description is treated as clustered.
                  Select Case oDatabaseSQLSERVERexport.Read.Item("type_desc").ToString.Trim.ToUpper
                    Case "NONCLUSTERED"
                      oIndex.isClustered = False
                    Case Else
                      oIndex.isClustered = True
                  End Select
                Else
                  ' On this path the entry keeps the clsIndex defaults, and it is still added to
                  ' the collection and scripted.
                  LogMessage(">>> ERROR: no data about index [" & oIndex.Name & "] found in SYS.INDEXES", LogMessageEnum.eError, True)
                End If
              Else
                'error...
                LogMessage(">>> ERROR: " & oDatabaseSQLSERVERexport.ErrorMessage, LogMessageEnum.eError, True)
              End If

              'ist index coalesce?
              If oRow("COLLATION").ToString = "1" Then
                ' The first row starts the column list and later rows append to it, so the column
                ' order in the script follows the order of the schema rows.
                oIndex.Columns = oRow("COLUMN_NAME").ToString & "] ASC:"
              Else
                oIndex.Columns = oRow("COLUMN_NAME").ToString & "] DESC:"
              End If

              'neuen datensatz einfügen...
              cIndexes.Add(oIndex, oIndex.Name)

            End If
          Next

          'exec INDEX
          For Each oIndex In cIndexes

            'nur nicht primäschlüssel, PK später!
            If oIndex.PrimaryKey = False Then
              ' Slot 30 is a regular expression matched against the index name; an empty pattern
              ' matches every name, and an index that does not match is only logged as skipped.
              If System.Text.RegularExpressions.Regex.IsMatch(oIndex.Name, Data(30)) = True Then

                'drop?
                If Data(29) = "1" Then
                  ' With the drop flag in slot 29 set, each index gets a DROP, guarded by a name
                  ' lookup in sysindexes, placed right before its CREATE.
                  tmpText &= "IF EXISTS (SELECT [name] FROM [dbo].[sysindexes] WHERE [name] = '" & oIndex.Name & "') DROP INDEX [dbo].[" & Data(27) & "].[" & oIndex.Name & "];" & vbNewLine
                End If

                'create
                tmpText &= "CREATE "

                'unique?
                If oIndex.Unique = True Then
                  'unique
                  tmpText &= "UNIQUE "
                End If

                'clustered?
                If oIndex.isClustered = True Then
                  'clustered
                  tmpText &= "CLUSTERED "
                Else
                  'clustered
                  tmpText &= "NONCLUSTERED "
                End If

                'do index fields...
                tmpText &= "INDEX [" & oIndex.Name & "] ON [dbo].[" & Data(27) & "] (" & vbNewLine
                ' For example, "Id] ASC:Name] DESC:" splits into "Id] ASC", "Name] DESC" and an
                ' empty piece. The empty piece is skipped, the others become the lines "[Id] ASC,"
                ' and "[Name] DESC,", and the three-character trim then removes the final comma
                ' and newline.
                For Each oFeld As String In oIndex.Columns.Split(":"c)
                  If oFeld <> "" Then
                    tmpText &= vbTab & vbTab & "[" & oFeld & "," & vbNewLine
                  End If
                Next
                'remov last exra ,
                tmpText = tmpText.Substring(0, tmpText.Length - 3) & vbNewLine & vbTab & ") WITH (" & vbNewLine

                'Padded
                If oIndex.isPadded = True Then
                  tmpText &= vbTab & vbTab & "PAD_INDEX = ON," & vbNewLine
                Else
                  tmpText &= vbTab & vbTab & "PAD_INDEX = OFF," & vbNewLine
                End If

                'ignore dup
                If oIndex.IgnoreDupKey = True Then
                  tmpText &= vbTab & vbTab & "IGNORE_DUP_KEY = ON," & vbNewLine
                Else
                  tmpText &= vbTab & vbTab & "IGNORE_DUP_KEY = OFF," & vbNewLine
                End If

                'allowrowlocks
                If oIndex.AllowRowLocks = True Then
                  tmpText &= vbTab & vbTab & "ALLOW_ROW_LOCKS = ON," & vbNewLine
                Else
                  tmpText &= vbTab & vbTab & "ALLOW_ROW_LOCKS = OFF," & vbNewLine
                End If

                'AllowPageLocks
                If oIndex.AllowPageLocks = True Then
                  tmpText &= vbTab & vbTab & "ALLOW_PAGE_LOCKS = ON"
                Else
                  tmpText &= vbTab & vbTab & "ALLOW_PAGE_LOCKS = OFF"
                End If

                'Filfacrot
                If CInt(oIndex.FillFactor) > 0 Then
                  tmpText &= ", " & vbNewLine & vbTab & vbTab & "FILLFACTOR=" & oIndex.FillFactor
                End If

                ' Each statement ends with ");" and a blank line, so all scripted indexes build up
                ' in one text that is saved to a single variable.
                tmpText &= vbNewLine & vbTab & ");" & vbNewLine & vbNewLine

                'log
                LogMessage(" " & ChrW(&H2022) & " processed index " & oIndex.Name, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
              Else
                LogMessage(" -> Index [" & oIndex.Name & "] skipped!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
              End If
            End If
          Next

          'exec PK
          For Each oIndex In cIndexes
            ' This second pass over the same collection writes only primary keys, so all CREATE
            ' INDEX statements come before the primary-key constraints in the saved text; the same
            ' name pattern and drop flag apply.
            If oIndex.PrimaryKey = True Then
              If System.Text.RegularExpressions.Regex.IsMatch(oIndex.Name, Data(30)) = True Then

                'drop?
                If Data(29) = "1" Then
                  ' The primary-key drop is guarded through information_schema.table_constraints
                  ' by table and constraint name and is done with ALTER TABLE DROP CONSTRAINT,
                  ' unlike the sysindexes check used for plain indexes.
                  tmpText &= "IF EXISTS (SELECT [constraint_name] FROM [information_schema].[table_constraints] WHERE [table_name] = '" & Data(27) & "' AND [constraint_name] = '" & oIndex.Name & "') ALTER TABLE [dbo].[" & Data(27) & "] DROP CONSTRAINT [" & oIndex.Name & "];" & vbNewLine
                End If

                'create
                tmpText = tmpText & "ALTER TABLE [dbo].[" & Data(27) & "] ADD CONSTRAINT [" & oIndex.Name & "] PRIMARY KEY "

                'clustered?
                If oIndex.isClustered = True Then
                  'clustered
                  tmpText &= "CLUSTERED "
                Else
                  'clustered
                  tmpText &= "NONCLUSTERED "
                End If

                'do index fields...
                Dim tmpArray() As String = oIndex.Columns.Split(":"c)
                ' Columns are written exactly as for plain indexes and end with the same
                ' three-character trim of the last comma and newline.
                tmpText &= "(" & vbNewLine
                For Each tmpString As String In tmpArray
                  If tmpString <> "" Then
                    tmpText &= vbTab & vbTab & "[" & tmpString & "," & vbNewLine
                  End If
                Next
                'remov last exra ,
                tmpText = tmpText.Substring(0, tmpText.Length - 3) & vbNewLine & vbTab & ") WITH (" & vbNewLine

                'Padded
                If oIndex.isPadded = True Then
                  tmpText &= vbTab & vbTab & "PAD_INDEX = ON," & vbNewLine
                Else
                  tmpText &= vbTab & vbTab & "PAD_INDEX = OFF," & vbNewLine
                End If

                'ignore dup
                If oIndex.IgnoreDupKey = True Then
                  tmpText &= vbTab & vbTab & "IGNORE_DUP_KEY = ON," & vbNewLine
                Else
                  tmpText &= vbTab & vbTab & "IGNORE_DUP_KEY = OFF," & vbNewLine
                End If

                'allowrowlocks
                If oIndex.AllowRowLocks = True Then
                  tmpText &= vbTab & vbTab & "ALLOW_ROW_LOCKS = ON," & vbNewLine
                Else
                  tmpText &= vbTab & vbTab & "ALLOW_ROW_LOCKS = OFF," & vbNewLine
                End If

                'AllowPageLocks
                If oIndex.AllowPageLocks = True Then
                  tmpText &= vbTab & vbTab & "ALLOW_PAGE_LOCKS = ON"
                Else
                  tmpText &= vbTab & vbTab & "ALLOW_PAGE_LOCKS = OFF"
                End If

                'Filfacrot
                If CInt(oIndex.FillFactor) > 0 Then
                  ' As for plain indexes, FILLFACTOR is written only when the stored fill factor
                  ' is above zero.
                  tmpText &= "," & vbNewLine & vbTab & vbTab & "FILLFACTOR=" & oIndex.FillFactor
                End If

                tmpText &= vbNewLine & vbTab & ");" & vbNewLine & vbNewLine

                'log
                LogMessage(" " & ChrW(&H2022) & " processed PRIMARY KEY " & oIndex.Name, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
              Else
                LogMessage(" -> Index [" & oIndex.Name & "] skipped!", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
              End If
            End If
          Next

          'remove collection
          cIndexes = Nothing

          'save 2 var.
          Save2Variable(DataOrg(28), tmpText)
          ' The index text is passed to Save2Variable even when no index matched the pattern, in
          ' which case it is an empty string.
          LogMessage(" " & ChrW(&H2022) & " statement exported to variable " & DataOrg(28), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
        End If

      Else
        'error...
        LogMessage(">>> ERROR: " & oDatabaseSQLSERVERexport.ErrorMessage, LogMessageEnum.eError, True)
      End If

      'log
      LogMessage(" " & ChrW(&H2022) & " closing database", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

      'close database
      oDatabaseSQLSERVERexport.Close()

      'log
      LogMessage("-- Export done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

    Catch myException As Exception
      ' Any exception, such as an index past the end of Data or a failed CBool or CInt conversion,
      ' skips the remaining sections and is logged under gCommandName.
      LogMessage(">>> ERROR in " & gCommandName & ": " & myException.Message, LogMessageEnum.eError, True)
    Finally
      Try
        ' Closing is repeated here for runs that left through the Catch block; an exception from
        ' Close is swallowed so that it does not leave the method.
        If oDatabaseSQLSERVERexport.isOpen = True Then oDatabaseSQLSERVERexport.Close()
      Catch closeException As Exception
      End Try
      oDatabaseSQLSERVERexport = Nothing
    End Try
  End Sub

  'check if an index already exists in our IndexCollection
  Private Function indexExists(ByVal IndexName As String) As Boolean
    Try
      ' Looking up an absent key in a VB Collection throws, so the lookup works as an existence
      ' test: it succeeds when the name is already stored, and the exception path returns False.
      Dim tmp As String = CType(cIndexes(IndexName), clsIndex).Name
      Return True
    Catch myException As Exception
      Return False
    End Try
  End Function
End Module
