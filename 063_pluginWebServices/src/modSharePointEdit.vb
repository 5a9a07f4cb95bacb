Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Security
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Microsoft.VisualBasic

Module modSharePointEdit

#Region "Module Functions and Routines"

    ''' <summary>
    '''   Change data on a SharePoint site. This is achieved by calling the lists web service
    '''   on the specified site.
    ''' </summary>
    Friend Sub RunSharePointEdit(ByVal Data() As String, orgData() As String)

        Try
            '-- Log the start of the process
            LogMessage("-- Updating SharePoint item(s) on [" & Data(1) & "][" & Data(2) & "] ...",
                       LogMessageEnum.eNormal,
                       gSettingsRuntime.Rows(0).Item("AutoLog"))
            LogMessage(" • webservice URL: " & Data(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            '-- Data(7) contains all the changes to be made to the list
            '-- If the value contains the old separator, then replace it with the current one
            '-- Otherwise the code below won't work
            '-- This is a hack to fix a major error introduced when the segment separator was changed
            If Data(7).Contains(MASTER_SEP_6) Then
                ' Both parsing loops below split on MASTER_SEP_M, so the older separator must be
                ' replaced before either loop runs.
                Data(7) = Replace(Data(7), MASTER_SEP_6, MASTER_SEP_M)
            End If

            '-- Create SharePoint object. The URL needs to be the base URL, eg. http://server/sites/sitename
            '-- We don't want to use the URL in the datasource directly because it could well
            '-- be a command and not work, particularly on global datasources
            Select Case Data(3)
                Case "LOGIN"
                    '-- Log in credentials
                    LogMessage(" • using login credentials, username=" & Data(4),
                               LogMessageEnum.eNormal,
                               gSettingsRuntime.Rows(0).Item("AutoLog"))
                Case "ONLINE"
                    LogMessage(" • using online credentials, username=" & Data(4),
                               LogMessageEnum.eNormal,
                               gSettingsRuntime.Rows(0).Item("AutoLog"))
                Case Else
                    '-- Default network credentials
                    LogMessage(" • using default network credentials",
                               LogMessageEnum.eNormal,
                               gSettingsRuntime.Rows(0).Item("AutoLog"))
            End Select
            ' Data(1) is joined directly to the service path, so it must be the site root with no
            ' page or command on the end.
            Using ws As New SharePointLists() With {.Url = Data(1) & "/_vti_bin/Lists.asmx"}

                '-- Need to determine if authentication is needed (to access a document library that
                '-- does not allow anonymous access
                Select Case Data(3)
                    Case "LOGIN"
                        ws.Credentials = New NetworkCredential(Data(4), Data(5), Data(6))

                    Case "ONLINE"

                        '-- Create cookie myself, and then pass CookieContainer object to the SharePointListsService object
                        ws.CookieContainer = GetAuthCookies(New Uri(Data(1)), Data(4), Data(5))
                        ' Without cookies the call cannot sign in, so the routine leaves here and
                        ' the "Done" line is not logged.
                        If ws.CookieContainer Is Nothing Then Exit Sub

                    Case Else
                        '-- Authenticate using user credentials
                        ws.Credentials = CredentialCache.DefaultCredentials
                End Select

                '-- Get the schema
                '-- Need the list name and view name
                Dim tNode As Xml.XmlNode = ws.GetListAndView(Data(2), "")
                Dim listName As String = tNode.ChildNodes(0).Attributes("Name").Value
                Dim viewName As String = tNode.ChildNodes(1).Attributes("Name").Value

                Dim xmlDoc As New Xml.XmlDocument()
                Dim elBatch As Xml.XmlElement = xmlDoc.CreateElement("Batch")
                ' With OnError=Continue the service keeps running later Methods after one fails,
                ' so each Result has to be checked on its own.
                elBatch.SetAttribute("OnError", "Continue")
                elBatch.SetAttribute("ListVersion", "1")
                elBatch.SetAttribute("ViewName", viewName)

                '-- Need to know if there is one item being updated, or many
                '-- If one item is being updated only, allow for a better confirmation message in the log
                Dim singleItem As Boolean = True
                Dim batchCommand As String = ""
                Dim tCmd As String = ""
                Dim itemID As String = ""
                Dim itemCount As Integer = 0

                ' CompareMethod.Text matches the separator without regard to case, and empty
                ' segments (such as one left by a trailing separator) are skipped.
                For Each tRow As String In Split(Data(7), MASTER_SEP_M, -1, CompareMethod.Text)
                    If tRow <> "" Then
                        itemCount += 1
                        ' Each row needs at least four fields. A shorter row throws before
                        ' anything is sent, and the outer Catch logs it.
                        Dim tFields() As String = Split(tRow, MASTER_SEP_7, -1, CompareMethod.Text)
                        '-- tFields(0)=itemID
                        '-- tFields(1)=fldname
                        '-- tFields(2)=value
                        '-- tFields(3)=operation [Update|Delete|New]

                        '-- Save the main parameters we need here
                        If tCmd = "" Then tCmd = tFields(3)
                        If itemID = "" Then itemID = tFields(0)
                        ' In single-item mode this is the opening of the one Method. A New has no
                        ' ID field because the service assigns the ID.
                        If batchCommand = "" Then
                            Select Case tFields(3)
                                Case "Update"
                                    '-- This is for a given Row update
                                    batchCommand = "<Method ID='1' Cmd='Update'>"
                                    batchCommand &= "<Field Name='ID'>" & SecurityElement.Escape(itemID) & "</Field>"

                                Case "Delete"
                                    '-- This is for a given Row DELETION
                                    batchCommand = "<Method ID='1' Cmd='Delete'>"
                                    batchCommand &= "<Field Name='ID'>" & SecurityElement.Escape(itemID) & "</Field>"

                                Case "New"
                                    '-- This is for a given Row INSERTION
                                    batchCommand = "<Method ID='1' Cmd='New'>"

                            End Select
                        End If

                        '-- Since more than one field can be updated per record, only check for
                        '-- itemID and tCmd against the first row entry
                        If itemID <> tFields(0) Or tCmd <> tFields(3) Then
                            singleItem = False
                            Exit For
                        End If
                    End If
                Next

                '-- Now test for singleItem
                '-- If it's TRUE and itemCount>1 that means more than one update applies to one single row
                If itemCount = 1 Then singleItem = False
                If singleItem = True Then
                    '-- Only one row will be updated/deleted/inserted
                    Select Case tCmd
                        Case "Update"
                            LogMessage(" • updating item, ID=" & itemID,
                                       LogMessageEnum.eNormal,
                                       gSettingsRuntime.Rows(0).Item("AutoLog"))
                        Case "New"
                            LogMessage(" • adding new item",
                                       LogMessageEnum.eNormal,
                                       gSettingsRuntime.Rows(0).Item("AutoLog"))
                    End Select
                End If

                '------------------------------------------------------------------
                '-- Parse Data(7), which contains the changes to be made
                '------------------------------------------------------------------
                '-- Data(7) is a string() that contains a record of values:
                '-- CurrentRecord(0)= ID of the record
                '-- CurrentRecord(1)= Field Name
                '-- CurrentRecord(2)= New value
                '-- CurrentRecord(3)= Operation [Update|Delete|New]
                itemCount = 1

                '-- Create a collection of items to keep track of status
                '-- Each item wil go through an operation: update, delete or new
                Dim itemCollection As New Collection()
                '-- Method ID of each new item by its item ID, so that all rows of one new item go into one New method
                Dim newMethods As New Dictionary(Of String, Integer)

                '-- Parse data
                For Each tRow As String In Split(Data(7), MASTER_SEP_M, -1, CompareMethod.Text)
                    If tRow <> "" Then
                        '-- CurrentRecord
                        Dim tFields() As String = Split(tRow, MASTER_SEP_7, -1, CompareMethod.Text)
                        '-- A New row whose item ID already has a New method is one more field of that item
                        Dim sameNewItem As Boolean = Not singleItem AndAlso tFields(3) = "New" AndAlso newMethods.ContainsKey(tFields(0))

                        '-- Add this item to the collection
                        Dim newItem As New clsItem() With {.itemID = tFields(0), .itemOperation = tFields(3)}
                        If Not sameNewItem Then itemCollection.Add(newItem)

                        Select Case tFields(3)
                            Case "Update"
                                If singleItem Then
                                    LogMessage(" • " & tFields(1) & "=" & tFields(2),
                                               LogMessageEnum.eNormal,
                                               gSettingsRuntime.Rows(0).Item("AutoLog"))
                                    ' Names and values pass through SecurityElement.Escape so that
                                    ' quotes, apostrophes, ampersands and angle brackets cannot
                                    ' break the single-quoted attributes or the XML that InnerXml
                                    ' re-parses.
                                    elBatch.InnerXml &= "<Field Name='" & SecurityElement.Escape(tFields(1)) & "'>" & SecurityElement.Escape(tFields(2)) & "</Field>"
                                Else
                                    '-- More than one Field/Row is to be updated
                                    LogMessage(" • update item, " & tFields(0) & ": " & tFields(1) & "=" & tFields(2),
                                               LogMessageEnum.eNormal,
                                               gSettingsRuntime.Rows(0).Item("AutoLog"))
                                    '-- Set the row ID to be updated
                                    '-- This will be the first column in Data(7)
                                    elBatch.InnerXml &= "<Method ID='" & itemCount.ToString & "' Cmd='Update'><Field Name='ID'>" & SecurityElement.Escape(tFields(0)) & "</Field><Field Name='" & SecurityElement.Escape(tFields(1)) & "'>" & SecurityElement.Escape(tFields(2)) & "</Field></Method>"
                                End If

                            Case "Delete"
                                '-- Row WILL BE DELETED
                                LogMessage(" • delete item " & tFields(0),
                                           LogMessageEnum.eNormal,
                                           gSettingsRuntime.Rows(0).Item("AutoLog"))
                                elBatch.InnerXml &= "<Method ID='" & itemCount.ToString & "' Cmd='Delete'><Field Name='ID'>" & SecurityElement.Escape(tFields(0)) & "</Field></Method>"

                            Case "New"
                                '-- New Row WILL BE INSERTED
                                If singleItem Then
                                    LogMessage(" • " & tFields(1) & "=" & tFields(2),
                                               LogMessageEnum.eNormal,
                                               gSettingsRuntime.Rows(0).Item("AutoLog"))
                                    elBatch.InnerXml &= "<Field Name='" & SecurityElement.Escape(tFields(1)) & "'>" & SecurityElement.Escape(tFields(2)) & "</Field>"
                                Else
                                    LogMessage(" • adding new item" & ", " & tFields(1) & "=" & tFields(2),
                                               LogMessageEnum.eNormal,
                                               gSettingsRuntime.Rows(0).Item("AutoLog"))
                                    If sameNewItem Then
                                        elBatch.SelectSingleNode("Method[@ID='" & newMethods(tFields(0)).ToString & "']").InnerXml &= "<Field Name='" & SecurityElement.Escape(tFields(1)) & "'>" & SecurityElement.Escape(tFields(2)) & "</Field>"
                                    Else
                                        newMethods(tFields(0)) = itemCount
                                        elBatch.InnerXml &= "<Method ID='" & itemCount.ToString & "' Cmd='New'><Field Name='" & SecurityElement.Escape(tFields(1)) & "'>" & SecurityElement.Escape(tFields(2)) & "</Field></Method>"
                                    End If
                                End If
                        End Select

                        If Not sameNewItem Then itemCount += 1
                    End If
                Next
                ' In single-item mode the loop only gathered Field elements, and they are wrapped
                ' here in the Method opened by batchCommand, giving one Method for the whole row.
                If singleItem Then elBatch.InnerXml = batchCommand & elBatch.InnerXml & "</Method>"

                LogMessage(" • executing ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Try
                    '-- Execute the update
                    Dim xmlnode As Xml.XmlNode = ws.UpdateListItems(listName, elBatch)

                    '-- Parse output
                    Dim resultsnsmgr As New Xml.XmlNamespaceManager(xmlnode.OwnerDocument.NameTable)
                    ' XPath matches nothing against a default namespace unless the namespace is
                    ' bound to a prefix, so "sp" is bound to the response's namespace.
                    resultsnsmgr.AddNamespace("sp", xmlnode.NamespaceURI)

                    '-- Loop through result entries, and match with task list
                    itemCount = 1

                    '-- Loop through results
                    For Each tCurrentNode As Xml.XmlNode In xmlnode.SelectNodes(".//sp:Result", resultsnsmgr)
                        '-- Only report ID for newly added items
                        '-- Get current ID
                        Dim newID As String = ""
                        ' Takes the ows_ID attribute value from the returned row. For example,
                        ' ows_ID="42" gives "42". It stays empty when the Result carries no row,
                        ' as with a failed insert.
                        If Regex.IsMatch(tCurrentNode.OuterXml, ".* ows_ID=""([^""]+)"".*") Then
                            newID = Regex.Replace(tCurrentNode.OuterXml, ".* ows_ID=""([^""]+)"".*", "$1")
                        End If

                        '-- Check if we're updating or creating a new element
                        Select Case itemCollection.Item(itemCount).itemOperation
                            Case "Update", "Delete"
                                '-- Do nothing, we'll report status later
                            Case "New"
                                '-- Only report new items that have been added successfully
                                If newID <> "" Then
                                    LogMessage(" • item created successfully, ID=" & newID,
                                               LogMessageEnum.eNormal,
                                               gSettingsRuntime.Rows(0).Item("AutoLog"))
                                End If
                        End Select

                        '-- Report errors
                        '-- Only do this if errors present
                        If tCurrentNode.SelectNodes(".//sp:ErrorText", resultsnsmgr).Count > 0 Then
                            For Each tSubNode As Xml.XmlNode In tCurrentNode.SelectNodes(".//sp:ErrorText", resultsnsmgr)
                                '-- Check what was the operation performed that led to the error
                                Select Case itemCollection.Item(itemCount).itemOperation
                                    Case "Update"
                                        If tSubNode.InnerText.Trim() <> "" Then
                                            LogMessage(">>> ERROR updating item " & itemCollection.Item(itemCount).itemID & ", MESSAGE=" & tSubNode.InnerText,
                                                       LogMessageEnum.eError,
                                                       True)
                                        Else
                                            LogMessage(" • item " & itemCollection.Item(itemCount).itemID & " updated successfully",
                                                       LogMessageEnum.eNormal,
                                                       gSettingsRuntime.Rows(0).Item("AutoLog"))
                                        End If

                                    Case "Delete"
                                        If tSubNode.InnerText.Trim() <> "" Then
                                            LogMessage(">>> ERROR deleting item " & itemCollection.Item(itemCount).itemID & ", MESSAGE=" & tSubNode.InnerText,
                                                       LogMessageEnum.eError,
                                                       True)
                                        Else
                                            LogMessage(" • item " & itemCollection.Item(itemCount).itemID & " deleted successfully",
                                                       LogMessageEnum.eNormal,
                                                       gSettingsRuntime.Rows(0).Item("AutoLog"))
                                        End If

                                    Case "New"
                                        If tSubNode.InnerText.Trim() <> "" Then
                                            LogMessage(">>> ERROR creating new item, MESSAGE=" & tSubNode.InnerText,
                                                       LogMessageEnum.eError,
                                                       True)
                                        End If
                                End Select
                            Next
                        Else
                            '-- No errors detected, but still need to report success
                            Select Case itemCollection.Item(itemCount).itemOperation
                                Case "Update"
                                    LogMessage(" • item " & itemCollection.Item(itemCount).itemID & " updated successfully",
                                               LogMessageEnum.eNormal,
                                               gSettingsRuntime.Rows(0).Item("AutoLog"))
                                Case "Delete"
                                    LogMessage(" • item " & itemCollection.Item(itemCount).itemID & " deleted successfully",
                                               LogMessageEnum.eNormal,
                                               gSettingsRuntime.Rows(0).Item("AutoLog"))
                                Case "New"
                            End Select
                        End If
                        itemCount += 1
                    Next

                Catch ex As SoapException
                    LogMessage(">>> ERROR in " & gCommandName & ", Message: " & ex.Message,
                               LogMessageEnum.eError, True)
                    If ex.Detail IsNot Nothing AndAlso ex.Detail.InnerText <> "" Then
                        LogMessage(">>> ERROR in " & gCommandName & ", Detail: " & ex.Detail.InnerText,
                                   LogMessageEnum.eError,
                                   True)
                    End If
                End Try
            End Using

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message,
                       LogMessageEnum.eError, True)

        End Try

    End Sub

#End Region

    <ComVisible(False)>
    Private Class clsItem
        Public itemID As String
        Public itemOperation As String

    End Class
End Module
