' Reads a positional string array of settings and uses the operation code in Data(2) to choose a
' helper that calls SharePoint's SOAP endpoints (Lists.asmx and Views.asmx under Data(1)/_vti_bin)
' or GetManagedMetadata. The SOAP helpers flatten each returned XML node's attributes into one row
' of a DataTable of string columns named "spi_" plus the attribute name. RunSharePointInfo stores
' the table in the shared gRecordData and flags it in gSettingsRuntime for a later PostRecordData
' command. Each helper builds its own proxy and picks authentication from Data(5): LOGIN uses a
' network credential, ONLINE uses a cookie from GetAuthCookies, and anything else uses the
' process's default credentials. Errors are logged rather than rethrown, so callers get an empty
' or partly filled table.
Partial Friend Module modSharePointInfo

    ''' <summary>
    ''' Data is indexed by position: 1 is the site URL, 3 is the list name, 4 is the view display
    ''' name, 5 to 8 are the auth mode, user, password and domain, 9 and 10 are the record data and
    ''' table names, 11 is the row limit, 12 is the IncludeMandatoryColumns flag, 13 is the column
    ''' list, and 14 and 15 are the group and term set. The array reference is passed ByVal, so the
    ''' element changes made here to Data(9) and Data(13) are seen by the caller.
    ''' </summary>
    Friend Sub RunSharePointInfo(ByVal Data() As String, ByVal orgData() As String)

        Try

            LogMessage("-- Retrieving SharePoint Info from [" & System.Text.RegularExpressions.Regex.Replace(Data(1), "^(.+)/_vti_bin", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • webservice URL: " & Data(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' Turns the alternative separator into MASTER_SEP_M, because GetItemsCollection splits
            ' the column list only on MASTER_SEP_M.
            If Data(13).Contains(MASTER_SEP_6) Then Data(13) = Replace(Data(13), MASTER_SEP_6, MASTER_SEP_M)

            ' This only logs the chosen mode. Each helper sets the real credentials on its own
            ' proxy using the same Data(5) test.
            Select Case Data(5)
                Case "LOGIN"
                    LogMessage(" • using login credentials, username=" & Data(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Case "ONLINE"
                    LogMessage(" • using online credentials, username=" & Data(6), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Case Else
                    LogMessage(" • using default network credentials", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End Select

            ' There is no Case Else, so an unknown operation code logs nothing more, leaves
            ' gRecordData and the PostRecordData flag as they were, and still logs "-- Done".
            Select Case Data(2)
                Case "GET_LISTS_COLLECTION"
                    ' Retrieve web information: lists
                    LogMessage(" • row limit is " & Data(11), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    LogMessage(" • reading lists information ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    ' The helpers catch their own errors, so a failed call still gives a table,
                    ' possibly empty. The steps below then still set PostRecordData and log a
                    ' count of 0.
                    gRecordData = GetListsCollection(Data)

                    ' Make data available for PostRecordData command
                    gSettingsRuntime.Rows(0).Item("RecordDataName") = Data(9)
                    ' If Data(10) is empty, RecordDataTableName keeps whatever value it already
                    ' had. Adding "#" and the table name to Data(9) changes only the name shown in
                    ' the log line below, since RecordDataName was already stored.
                    If Data(10) <> "" Then
                        gSettingsRuntime.Rows(0).Item("RecordDataTableName") = Data(10)
                        Data(9) &= "#" & Data(10)
                    End If
                    ' Setting this flag is what makes gRecordData available to the PostRecordData
                    ' command. The same four steps are repeated in every branch.
                    gSettingsRuntime.Rows(0).Item("PostRecordData") = True

                    LogMessage(" • " & gRecordData.Rows.Count.ToString & " records saved to " & Data(9), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                Case "GET_VIEWS_COLLECTION"
                    ' Retrieve list view information
                    LogMessage(" • row limit is " & Data(11), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    LogMessage(" • reading views information ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    LogMessage(" • list name: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    ' GetViewsCollection reads the views of the list named in Data(3), which is
                    ' logged just above.
                    gRecordData = GetViewsCollection(Data)

                    ' Make data available for PostRecordData command
                    gSettingsRuntime.Rows(0).Item("RecordDataName") = Data(9)
                    If Data(10) <> "" Then
                        gSettingsRuntime.Rows(0).Item("RecordDataTableName") = Data(10)
                        Data(9) &= "#" & Data(10)
                    End If
                    gSettingsRuntime.Rows(0).Item("PostRecordData") = True

                    LogMessage(" • " & gRecordData.Rows.Count.ToString & " records saved to " & Data(9), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                Case "GET_ITEMS_COLLECTION"
                    ' Retrieve list items
                    LogMessage(" • row limit is " & Data(11), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    LogMessage(" • reading items information ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    LogMessage(" • list name: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    ' Data(4) chooses the view and Data(13) the columns. The row limit in Data(11)
                    ' is passed to the server as it stands.
                    gRecordData = GetItemsCollection(Data)

                    ' Make data available for PostRecordData command
                    gSettingsRuntime.Rows(0).Item("RecordDataName") = Data(9)
                    If Data(10) <> "" Then
                        gSettingsRuntime.Rows(0).Item("RecordDataTableName") = Data(10)
                        Data(9) &= "#" & Data(10)
                    End If
                    gSettingsRuntime.Rows(0).Item("PostRecordData") = True

                    LogMessage(" • " & gRecordData.Rows.Count.ToString & " records saved to " & Data(9), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

                Case "GET_MANAGED_METADATA"
                    ' Retrieve Managed Metadata items
                    LogMessage(" • Group name: " & Data(14), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    ' The term set name is optional. Only the group name in Data(14) is always
                    ' logged.
                    If Data(15) <> "" Then LogMessage(" • TermSet name: " & Data(15), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    gRecordData = GetManagedMetadata(Data)

                    ' Make data available for PostRecordData command
                    gSettingsRuntime.Rows(0).Item("RecordDataName") = Data(9)
                    If Data(10) <> "" Then
                        gSettingsRuntime.Rows(0).Item("RecordDataTableName") = Data(10)
                        Data(9) &= "#" & Data(10)
                    End If
                    gSettingsRuntime.Rows(0).Item("PostRecordData") = True

                    LogMessage(" • " & gRecordData.Rows.Count.ToString & " records saved to " & Data(9), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            End Select

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            ' Errors are always logged (True), whatever the AutoLog setting, and they are tagged
            ' with the current command name from gCommandName.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns one row per list on the site, with every attribute the server sends for that list
    ''' stored as a string column.
    ''' </summary>
    Private Function GetListsCollection(ByVal Data() As String) As DataTable

        Dim objResults As New DataTable
        ' sList records the column names already added, each one closed by "::". After Title and
        ' ID it reads "::spi_Title::spi_ID::". Searching for "::name::" avoids false matches on
        ' prefixes, so "spi_ID" is not found inside "spi_IDX".
        Dim sList As String = "::"

        Try

            Using oSvN As New SharePointLists
                With oSvN
                    ' Set endpoint
                    .Url = Data(1) & "/_vti_bin/Lists.asmx"

                    ' Add login credentials
                    Select Case Data(5)
                        Case "LOGIN"
                            .Credentials = New System.Net.NetworkCredential(Data(6), Data(7), Data(8))
                        Case "ONLINE"
                            ' The cookie is issued for the site URI in Data(1). New Uri throws on
                            ' a malformed URL, which the outer Catch logs.
                            .CookieContainer = GetAuthCookies(New Uri(Data(1)), Data(6), Data(7))
                            ' GetAuthCookies returns Nothing after logging its own error.
                            ' Returning here gives an empty table and still disposes the proxy
                            ' through Using.
                            If .CookieContainer Is Nothing Then Return New DataTable
                        Case Else
                            .Credentials = System.Net.CredentialCache.DefaultCredentials
                    End Select

                    Try
                        ' PREPARE table structure: read all available columns and add those to table
                        For Each node As System.Xml.XmlNode In .GetListCollection.ChildNodes
                            Dim row As DataRow

                            ' First add columns
                            For Each attr As System.Xml.XmlAttribute In node.Attributes
                                If Not sList.Contains("::spi_" & attr.Name & "::") Then
                                    ' Every column is String, whatever the attribute holds,
                                    ' because attr.Value is always text.
                                    objResults.Columns.Add("spi_" & attr.Name, System.Type.GetType("System.String"))
                                    sList &= "spi_" & attr.Name & "::"
                                End If
                            Next

                            ' Then add actual values
                            row = objResults.NewRow
                            For Each attr As System.Xml.XmlAttribute In node.Attributes
                                row.Item("spi_" & attr.Name) = attr.Value
                            Next

                            ' The row is added only after every attribute is copied. An exception
                            ' in the middle drops only that row, and earlier rows are kept.
                            objResults.Rows.Add(row)
                        Next

                    Catch ex As System.Web.Services.Protocols.SoapException
                        ' A SOAP fault is caught inside the Using, so any rows read before the
                        ' fault are still returned.
                        LogMessage(">>> ERROR in GetListsCollection, Message: " & ex.Message, LogMessageEnum.eError, True)
                        ' The Detail line is logged only when the fault actually carries text.
                        If ex.Detail IsNot Nothing AndAlso ex.Detail.InnerText <> "" Then LogMessage(">>> ERROR in GetListsCollection, Detail: " & ex.Detail.InnerText, LogMessageEnum.eError, True)
                    End Try

                End With
            End Using

        Catch ex As Exception
            ' This catches everything that is not a SOAP fault, such as URL, network or credential
            ' errors. objResults is returned as it was when the error happened.
            LogMessage(">>> ERROR in GetListsCollection: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return objResults

    End Function

    ''' <summary>
    ''' Same shape as GetListsCollection, but it reads the views of the list named in Data(3) from
    ''' Views.asmx, one row per view.
    ''' </summary>
    Private Function GetViewsCollection(ByVal Data() As String) As DataTable

        Dim objResults As New DataTable
        Dim sList As String = "::"

        Try

            Using oSvN As New SharePointViews
                With oSvN
                    ' Set endpoint
                    .Url = Data(1) & "/_vti_bin/Views.asmx"

                    ' Add login credentials
                    Select Case Data(5)
                        Case "LOGIN"
                            .Credentials = New System.Net.NetworkCredential(Data(6), Data(7), Data(8))
                        Case "ONLINE"
                            .CookieContainer = GetAuthCookies(New Uri(Data(1)), Data(6), Data(7))
                            If .CookieContainer Is Nothing Then Return New DataTable
                        Case Else
                            .Credentials = System.Net.CredentialCache.DefaultCredentials
                    End Select

                    Try
                        ' PREPARE table structure: read all available columns and add those to table
                        For Each node As System.Xml.XmlNode In .GetViewCollection(Data(3)).ChildNodes
                            Dim row As DataRow

                            ' First add columns
                            For Each attr As System.Xml.XmlAttribute In node.Attributes
                                If Not sList.Contains("::spi_" & attr.Name & "::") Then
                                    objResults.Columns.Add("spi_" & attr.Name, System.Type.GetType("System.String"))
                                    sList &= "spi_" & attr.Name & "::"
                                End If
                            Next

                            ' Then add actual values
                            row = objResults.NewRow
                            For Each attr As System.Xml.XmlAttribute In node.Attributes
                                row.Item("spi_" & attr.Name) = attr.Value
                            Next

                            objResults.Rows.Add(row)
                        Next

                    Catch ex As System.Web.Services.Protocols.SoapException
                        LogMessage(">>> ERROR in GetViewsCollection, Message: " & ex.Message, LogMessageEnum.eError, True)
                        ' Unlike the lists version, this logs the Detail even when its text is
                        ' empty.
                        If ex.Detail IsNot Nothing Then LogMessage(">>> ERROR in GetViewsCollection, Detail: " & ex.Detail.InnerText, LogMessageEnum.eError, True)
                    End Try

                End With
            End Using

        Catch ex As Exception
            LogMessage(">>> ERROR in GetViewsCollection: " & ex.Message, LogMessageEnum.eError, True)
        End Try

        Return objResults

    End Function

    ''' <summary>
    ''' Works in two web service passes. Views.asmx turns the view display name in Data(4) into its
    ''' internal Name, then Lists.asmx GetListItems runs with that view, a column list and query
    ''' options. Each z:row in the result becomes one table row.
    ''' </summary>
    Private Function GetItemsCollection(ByVal Data() As String) As DataTable

        Dim objResults As New DataTable
        Dim sList As String = "::"
        ' This stays empty if no view has a DisplayName equal to Data(4). The comparison is exact
        ' and case-sensitive, and the empty value is passed to GetListItems as it is.
        Dim sViewID As String = ""

        Try
            Dim oQuery As Xml.XmlNode
            Dim oViewFields As Xml.XmlNode
            Dim oQueryOptions As Xml.XmlNode

            ' Retrieve internal ViewID from Views collection
            Using oSvN As New SharePointViews
                With oSvN
                    ' Set endpoint
                    .Url = Data(1) & "/_vti_bin/Views.asmx"

                    ' Add login credentials
                    Select Case Data(5)
                        Case "LOGIN"
                            .Credentials = New System.Net.NetworkCredential(Data(6), Data(7), Data(8))
                        Case "ONLINE"
                            .CookieContainer = GetAuthCookies(New Uri(Data(1)), Data(6), Data(7))
                            If .CookieContainer Is Nothing Then Return New DataTable
                        Case Else
                            .Credentials = System.Net.CredentialCache.DefaultCredentials
                    End Select

                    Try
                        For Each node As System.Xml.XmlNode In .GetViewCollection(Data(3)).ChildNodes
                            For Each attr As System.Xml.XmlAttribute In node.Attributes
                                ' The Exit For statements leave only the two attribute loops, so
                                ' the loop over views goes on. If several views share the display
                                ' name, the last one wins.
                                If attr.Name = "DisplayName" AndAlso attr.Value = Data(4) Then
                                    For Each attr2 As System.Xml.XmlAttribute In node.Attributes
                                        If attr2.Name = "Name" Then
                                            sViewID = attr2.Value
                                            Exit For
                                        End If
                                    Next
                                    Exit For
                                End If
                            Next
                        Next

                    Catch ex As System.Web.Services.Protocols.SoapException
                        LogMessage(">>> ERROR in GetItemsCollection, can't retrieve ViewID, Message: " & ex.Message, LogMessageEnum.eError, True)
                        If ex.Detail IsNot Nothing Then LogMessage(">>> ERROR in GetItemsCollection, Detail: " & ex.Detail.InnerText, LogMessageEnum.eError, True)
                        ' Unlike the other SOAP catches, a failure here stops the method and
                        ' returns the empty table, because no item query can be built without the
                        ' view lookup.
                        Return objResults
                    End Try

                End With
            End Using

            LogMessage(" • ViewID: " & sViewID, LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' Prepare XML document for query
            Dim doc As New Xml.XmlDocument
            ' The Query element is left empty, so no CAML filter or sort order is sent. Any
            ' filtering comes only from the chosen view.
            oQuery = doc.CreateNode(Xml.XmlNodeType.Element, "Query", "")
            oViewFields = doc.CreateNode(Xml.XmlNodeType.Element, "ViewFields", "")
            oQueryOptions = doc.CreateNode(Xml.XmlNodeType.Element, "QueryOptions", "")

            ' Add desired columns
            If Data(13) <> "" Then
                ' The -1 sets no limit on the number of pieces, and vbTextCompare matches the
                ' separator without regard to case. Empty pieces, such as the one after a trailing
                ' separator, are skipped.
                For Each sColumnName As String In Split(Data(13), MASTER_SEP_M, -1, vbTextCompare)
                    If sColumnName <> "" Then
                        ' Escape protects the single-quoted attribute: a column named "Owner's" is
                        ' written as Owner&apos;s. Each append makes InnerXml parse the whole
                        ' fragment again.
                        oViewFields.InnerXml &= "<FieldRef Name='" & System.Security.SecurityElement.Escape(sColumnName) & "' />"
                        LogMessage(" • column [" & sColumnName & "] added to <ViewFields>", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    End If
                Next
            End If

            ' Set IncludeMandatoryColumns
            Select Case Data(12)
                Case "0"
                    oQueryOptions.InnerXml = "<IncludeMandatoryColumns>FALSE</IncludeMandatoryColumns>"
                    LogMessage(" • IncludeMandatoryColumns is FALSE", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Case "1"
                    oQueryOptions.InnerXml = "<IncludeMandatoryColumns>TRUE</IncludeMandatoryColumns>"
                    LogMessage(" • IncludeMandatoryColumns is TRUE", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End Select

            Using oSvN As New SharePointLists
                With oSvN
                    ' Set endpoint
                    .Url = Data(1) & "/_vti_bin/Lists.asmx"

                    ' Add login credentials
                    Select Case Data(5)
                        Case "LOGIN"
                            .Credentials = New System.Net.NetworkCredential(Data(6), Data(7), Data(8))
                        Case "ONLINE"
                            .CookieContainer = GetAuthCookies(New Uri(Data(1)), Data(6), Data(7))
                            ' The Views pass has already asked for a cookie once. This asks for a
                            ' fresh one, which can fail on its own.
                            If .CookieContainer Is Nothing Then Return New DataTable
                        Case Else
                            .Credentials = System.Net.CredentialCache.DefaultCredentials
                    End Select

                    Try
                        ' Execute query and retrieve results
                        Dim oResults As Xml.XmlNode
                        ' Arguments go in the order list name, view name, query, view fields, row
                        ' limit, query options and web ID. Nothing for the web ID means the site
                        ' in the URL is used.
                        oResults = .GetListItems(Data(3), sViewID, oQuery, oViewFields, Data(11), oQueryOptions, Nothing)

                        ' PREPARE table structure: read all available columns and add those to table
                        For Each node As System.Xml.XmlNode In oResults
                            ' Only the rs:data element holds items. Its z:row children each become
                            ' one row, and any other top-level or child nodes are ignored.
                            If node.Name = "rs:data" Then
                                ' Adding items to datatable
                                For i As Integer = 0 To node.ChildNodes.Count - 1
                                    If node.ChildNodes(i).Name = "z:row" Then
                                        Dim row As DataRow

                                        ' First add columns
                                        For Each attr As System.Xml.XmlAttribute In node.ChildNodes(i).Attributes
                                            ' This uses the same "::"-delimited registry as the
                                            ' other helpers, so item rows with different sets of
                                            ' attributes all add to one column set.
                                            If Not sList.Contains("::spi_" & attr.Name & "::") Then
                                                objResults.Columns.Add("spi_" & attr.Name, System.Type.GetType("System.String"))
                                                sList &= "spi_" & attr.Name & "::"
                                            End If
                                        Next

                                        ' Then add actual values
                                        row = objResults.NewRow
                                        For Each attr As System.Xml.XmlAttribute In node.ChildNodes(i).Attributes
                                            row.Item("spi_" & attr.Name) = attr.Value
                                        Next

                                        objResults.Rows.Add(row)
                                    End If
                                Next
                            End If
                        Next

                    Catch ex As System.Web.Services.Protocols.SoapException
                        LogMessage(">>> ERROR in GetItemsCollection, Message: " & ex.Message, LogMessageEnum.eError, True)
                        If ex.Detail IsNot Nothing Then LogMessage(">>> ERROR in GetItemsCollection, Detail: " & ex.Detail.InnerText, LogMessageEnum.eError, True)
                    End Try

                End With
            End Using

        Catch ex As Exception
            LogMessage(">>> ERROR in GetItemsCollection: " & ex.Message, LogMessageEnum.eError, True)
            ' The inner exception often carries the real cause when the outer message is generic,
            ' so it is logged as well.
            If ex.InnerException IsNot Nothing Then LogMessage(">>> ERROR in GetItemsCollection: " & ex.InnerException.Message, LogMessageEnum.eError, True)
        End Try

        Return objResults

    End Function

    ''' <summary>
    ''' Signs in with SharePointOnlineCredentials and returns a CookieContainer that holds the
    ''' authentication cookie for webUri. It returns Nothing on any failure after logging it, and
    ''' every caller checks for that.
    ''' </summary>
    Public Function GetAuthCookies(ByVal webUri As Uri, ByVal userName As String, ByVal password As String) As System.Net.CookieContainer

        Dim authCookie As String

        Try
            'Using the online credentials, go to the site
            'and retrieve the authentication cookie into a container
            Dim authCookiesContainer As New Net.CookieContainer()
            Dim securePassword As New Security.SecureString()
            ' The credentials class takes only a SecureString, so the plain password is copied
            ' into one character by character. An empty password gives an empty SecureString,
            ' while a Nothing password throws and is caught below.
            For Each ch As Char In password
                securePassword.AppendChar(ch)
            Next
            Dim onlineCredentials As New Microsoft.SharePoint.Client.SharePointOnlineCredentials(userName, securePassword)
            ' The result is a cookie header string. Nothing means sign-in gave no cookie, which is
            ' logged separately from exceptions.
            authCookie = onlineCredentials.GetAuthenticationCookie(webUri)
            If authCookie Is Nothing Then
                LogMessage(">>> ERROR in GetAuthCookies: GetAuthenticationCookie failed!", LogMessageEnum.eError, True)
                Return Nothing
            End If

            'Place the cookie in the container and return the container to the host.
            authCookiesContainer.SetCookies(webUri, authCookie)
            Return authCookiesContainer

        Catch ex As Exception
            LogMessage(">>> ERROR in GetAuthCookies: " & ex.Message, LogMessageEnum.eError, True)
            ' Returning Nothing instead of an empty container lets callers tell a failed sign-in
            ' from a good one with their Is Nothing check.
            Return Nothing
        End Try

    End Function

End Module
