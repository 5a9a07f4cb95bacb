' Splits an XML file into pieces. Each element with a chosen local name is saved as its own XML
' file, and base64 text from one element type is decoded into files named by another element type.
' RunDecodeXML loads the file through DatabaseXML, queries the resulting table with SQL-style
' statements through DsCommand, and hands each result row to SaveXMLfile or SaveBase64Data.
' IsInsideFolder checks every decoded filename first, so output stays under the target folder. A
' failure while writing one file is logged, and the loop moves on to the next.
Imports System.IO
Imports System.Text
Imports QueryADataSet

Module modDecodeXML

    Friend Sub RunDecodeXML(ByVal Data() As String, orgData() As String)
        Dim db As New DatabaseXML
        Dim dtXML As DataTable = Nothing
        Dim dtBase64file As DataTable = Nothing
        Dim dtBase64data As DataTable = Nothing

        Try
            LogMessage("-- Decoding XML file [" & Data(1) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            If Data(2) <> "" Then
                ' The trailing backslash lets folder and filename be joined by plain
                ' concatenation. An empty folder stays empty, so names resolve against the current
                ' directory.
                If Data(2).Substring(Data(2).Length - 1, 1) <> "\" Then Data(2) &= "\"
            End If

            db.XMLfile = Data(1)
            db.HorizontalOutput = False
            ' Detached in Finally so repeated runs do not stack duplicate handlers.
            AddHandler DsCommand.Print, AddressOf dsCommandWriteline
            If db.Open(True) Then
                If db.Query("/") Then
                    ' Single quotes in the element name are doubled so the name stays one string
                    ' literal in the query.
                    dtXML = DsCommand.ExecuteToTable("SELECT OuterXML FROM XML WHERE LocalName='" & Replace(Data(3), "'", "''") & "'", db.ReadDataset)
                    If dtXML.Rows.Count > 0 Then
                        Dim i As Integer = 1
                        For Each row As DataRow In dtXML.Rows
                            ' With several matches, each file gets a running number before its
                            ' extension, so out.xml yields out1.xml, out2.xml and so on. A single
                            ' match keeps the name as given.
                            If dtXML.Rows.Count > 1 Then
                                SaveXMLfile(row("OuterXML").ToString, Data(2) & Path.GetFileNameWithoutExtension(Data(4)) & i.ToString & Path.GetExtension(Data(4)))
                                i += 1
                            Else
                                SaveXMLfile(row("OuterXML").ToString, Data(2) & Data(4))
                            End If
                        Next
                    End If
                    dtBase64file = DsCommand.ExecuteToTable("SELECT Value FROM XML WHERE LocalName='" & Replace(Data(5), "'", "''") & "'", db.ReadDataset)
                    dtBase64data = DsCommand.ExecuteToTable("SELECT Value FROM XML WHERE LocalName='" & Replace(Data(6), "'", "''") & "'", db.ReadDataset)
                    ' Names and base64 contents are paired by row position, so the i2-th name gets
                    ' the i2-th content value. If there are fewer content rows than name rows,
                    ' indexing throws and the outer Catch logs it.
                    Dim i2 As Integer = 0
                    For Each row As DataRow In dtBase64data.Rows
                        If IsInsideFolder(Data(2), Data(2) & row("Value").ToString) Then
                            SaveBase64Data(dtBase64file.Rows(i2)("Value").ToString, Data(2) & row("Value").ToString)
                        Else
                            LogMessage(">>> ERROR in SaveBase64Data: invalid filename [" & row("Value").ToString & "]", LogMessageEnum.eError, True)
                        End If
                        i2 += 1
                    Next
                Else
                    LogMessage(">>> ERROR in " & gCommandName & ": " & db.ErrorMessage, LogMessageEnum.eError, True)
                End If
            Else
                LogMessage(">>> ERROR in " & gCommandName & ": " & db.ErrorMessage, LogMessageEnum.eError, True)
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            RemoveHandler DsCommand.Print, AddressOf dsCommandWriteline
            If dtXML IsNot Nothing Then dtXML.Dispose()
            If dtBase64file IsNot Nothing Then dtBase64file.Dispose()
            If dtBase64data IsNot Nothing Then dtBase64data.Dispose()
            ' A failure while closing is swallowed so it does not escape the method.
            Try
                db.Close()
            Catch ex As Exception
            End Try
            db = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Resolves both paths to absolute form and accepts the file only if it lies under the folder,
    ''' ignoring case. For folder C:\out\, the name ..\x.txt resolves to C:\x.txt and is rejected.
    ''' </summary>
    Private Function IsInsideFolder(ByVal strFolder As String, ByVal strFilename As String) As Boolean
        Try
            Dim strBase As String = Path.GetFullPath(If(strFolder = "", ".", strFolder))
            ' The trailing separator keeps a sibling such as C:\output from passing as inside
            ' C:\out.
            If Not strBase.EndsWith(Path.DirectorySeparatorChar.ToString) Then strBase &= Path.DirectorySeparatorChar.ToString
            Dim strFull As String = Path.GetFullPath(strFilename)
            Return strFull.StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            ' Paths that GetFullPath cannot resolve count as outside.
            Return False
        End Try
    End Function

    Private Sub dsCommandWriteline(ByVal sender As Object, ByVal e As PrintEventArgs)
        ' for debug purpose only
        LogMessage(e.Statement, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
    End Sub
    Private Sub SaveXMLfile(ByVal strData As String, ByVal strFilename As String)
        Try
            LogMessage(" • decoding XML file [" & strFilename & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            ' Overwrites any existing file and writes UTF-8 with a byte order mark, matching the
            ' declaration written first.
            Using strWriter As New StreamWriter(strFilename, False, Encoding.UTF8)
                strWriter.Write("<?xml version=""1.0"" encoding=""UTF-8"" ?>" & vbCrLf)
                strWriter.Write(strData)
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in SaveXMLfile: " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        End Try
    End Sub
    Private Sub SaveBase64Data(ByVal strData As String, ByVal strFilename As String)
        Try
            LogMessage(" • decoding base64 data to file [" & strFilename & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            ' Invalid base64 throws here, before the file is opened, so no empty file is left
            ' behind.
            Dim B64 As Byte() = Convert.FromBase64String(strData)
            Using fs As New FileStream(strFilename, FileMode.Create)
                fs.Write(B64, 0, B64.Length)
            End Using
        Catch ex As Exception
            LogMessage(">>> ERROR in SaveBase64Data: " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        End Try
    End Sub

End Module
