''' <summary>
''' Sends the global table gDataTable to UserImport on a UserIn instance and keeps the returned
''' DataSet in gRecordDataSet. Data(1) is the endpoint URL. Data(3) equal to "LOGIN" selects
''' explicit credentials from Data(4) user, Data(5) password and Data(6) domain; any other value
''' uses default credentials. Data(7) is stored as RecordDataSetName.
''' </summary>
Module modElbenixUserIn

    Friend Sub RunElbenixUserImport(ByVal Data() As String, ByVal orgData() As String)
        Try
            LogMessage("-- Executing UserImport webservice...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            Select Case Data(3)
                Case "LOGIN"
                    LogMessage(" • using login credentials, username=" & Data(4), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                Case Else
                    LogMessage(" • using default network credentials", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End Select

            ' Failures in the service call are caught here and logged at normal level rather than
            ' as errors. Only failures outside this block reach the outer handler, which always
            ' logs at error level.
            Try
                Using oWebservice As New UserIn
                    With oWebservice
                        .Url = Data(1)
                        .Timeout = 600000
                        Select Case Data(3)
                            Case "LOGIN"
                                .Credentials = New System.Net.NetworkCredential(Data(4), Data(5), Data(6))
                            Case Else
                                .Credentials = System.Net.CredentialCache.DefaultCredentials
                        End Select

                        gDataTable.TableName = "users"
                        Dim oDataset As New DataSet("import")
                        ' The table is renamed "users" and wrapped in a new DataSet named
                        ' "import". A DataTable can belong to only one DataSet, so if gDataTable
                        ' is already attached elsewhere, Add throws.
                        oDataset.Tables.Add(gDataTable)
                        gRecordDataSet = .UserImport(oDataset)

                        gSettingsRuntime.Rows(0).Item("RecordDataSetName") = Data(7)
                        ' Both settings are written only after UserImport returns, so a failed
                        ' call leaves the earlier values untouched.
                        gSettingsRuntime.Rows(0).Item("PostRecordDataSet") = True

                        LogMessage(" • dataset contains " & gRecordDataSet.Tables.Count.ToString & " table(s)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        For Each oDataTable As DataTable In gRecordDataSet.Tables
                            LogMessage("   - tablename: " & oDataTable.TableName & " (" & oDataTable.Rows.Count.ToString & " rows)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                        Next

                    End With
                End Using
                LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Catch ex As Exception
                LogMessage(">>> ERROR: " & ex.Message, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End Try
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
