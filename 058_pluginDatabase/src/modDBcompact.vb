' Purges aged tables from a Jet/Access database file and then compacts it, both driven by
' positional strings in Data. Data(1) is the database path. Data(2) to Data(4) control purging,
' and Data(5) chooses the compaction engine. The file is compacted into a temporary file, which is
' copied back over the original. That temporary file is deleted in every exit path.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Data.OleDb

Module modDBcompact

    Friend Sub RunDBcompact(ByVal Data() As String)
        ' GetTempFileName creates an empty file on disk, which is why it is deleted before
        ' compacting, since CompactDatabase refuses an existing destination.
        Dim sTempFile As String = IO.Path.GetTempFileName
        Dim size_before As Long
        Dim oFile As FileInfo

        Try
            ' An empty engine choice defaults to JRO. Any value other than "DAO" also takes the
            ' JRO branch.
            If Data(5) = "" Then
                Data(5) = "JETENGINE"
            End If

            'purge table(s)
            If Data(2) = "1" Then
                LogMessage("-- Purging tables older then " & Data(3) & " day(s)...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                Using oCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & Data(1))
                oCon.Open()
                Dim oDT As DataTable = oCon.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)

                For Each oRow As DataRow In oDT.Rows
                    ' Data(4) is an unanchored regular expression, so a pattern of Log also
                    ' matches a table named OldLog2.
                    If Regex.IsMatch(oRow("TABLE_NAME").ToString, Data(4)) Then
                        'table matched pattern
                        Dim age As Long = DateDiff(DateInterval.Day, CType(oRow("DATE_CREATED"), Date), Date.Now)
                        ' With Data(3) set to 0, every matching table is dropped.
                        If age >= CType(Data(3), Long) Then
                            'purge it!
                            Dim oTablecmd As New OleDbCommand("DROP TABLE [" & oRow("TABLE_NAME").ToString() & "]", oCon)
                            oTablecmd.ExecuteNonQuery()

                            LogMessage(" • purged table [" & oRow("TABLE_NAME").ToString() & "] age=" & age.ToString & " day(s)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        End If
                    End If
                Next
                End Using
            End If
            'purge table(s)

            LogMessage("-- Compacting database [" & Data(1) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            'get size before
            oFile = New FileInfo(Data(1))
            size_before = oFile.Length

            'before start, remove temp file, if exists
            If FileExists(sTempFile) Then
                File.Delete(sTempFile)
            End If

            LogMessage(" • using " & Data(5), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            If Data(5) = "DAO" Then
                Dim dbE As New Microsoft.Office.Interop.Access.Dao.DBEngine
                dbE.CompactDatabase(Data(1), sTempFile)
            Else
                Dim jroObj As New JRO.JetEngine
                ' Engine Type=5 writes the compacted copy in Jet 4.0 format.
                jroObj.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Data(1), _
                    "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sTempFile & ";Jet OLEDB:Engine Type=5")
            End If

            'clean up
            If FileExists(sTempFile) Then
                oFile = New FileInfo(sTempFile)

                ' Replaces the original database with the compacted copy only when the temp file
                ' was produced.
                _FileCopy(sTempFile, Data(1), True)

                ' Sizes are whole kilobytes, truncated, so 1,500,000 bytes reports as 1464 kb.
                LogMessage(" • size before: " & Int(size_before / 1024).ToString & " kb", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                LogMessage(" • size after: " & Int(oFile.Length / 1024).ToString & " kb", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Runs even after an error, so no temporary file is left behind.
            If FileExists(sTempFile) Then
                File.Delete(sTempFile)
            End If

        End Try

    End Sub

End Module
