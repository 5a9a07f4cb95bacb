' Uploads a local file into a SharePoint document library through the SOAP services under
' _vti_bin, then optionally sets lookup and content-type columns on the new item and checks it in.
' RunSharePointUpload receives a positional string array, Data, holding the site, folder, file
' path, authentication mode, credentials, metadata and check-in options. It passes that same array
' on to UpdateLookup, UpdateContentType, Checkin and GetDocumentInfo, and each of these builds its
' own service proxy with the same authentication choice. The copy happens first, and the list-item
' updates run only for destinations the copy reports as successful. Failures are written through
' LogMessage and swallowed, so no caller ever sees an exception.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.Services.Protocols
Imports System.Xml

Imports pluginWebServices.modCommon
Imports pluginWebServices.modCommon.LogMessageEnum
Imports pluginWebServices.modEncryption
Imports pluginWebServices.modSharePointInfo

Module modSharePointUpload

#Region "Proceso principal"

  ''' <summary>Proceso que sube un documento a SharePoint</summary>
  Friend Sub RunSharePointUpload(Data() As String, orgData() As String)
    ' The whole upload runs inside this Try, so any unexpected exception, such as a missing Data
    ' index or an unreadable file, ends the process with one error log line and nothing
    ' propagates.
    Try
      ' Parameters

      ' 0>         =  Nothing
      ' 1> domain  =  [domain]
      ' 2> sURL    =  [SharePointSite]
      ' 3> sFolder =  [SharePointFolder]
      ' 4> sFileN  =  [File]
      ' 5> sAuth   =  [SharePointAuth]
      ' 6> sUser   =  [SharePointUser]
      ' 7> sPwd    =  [SharePointPwd]
      ' 8> sCT     =  [ContentTypeValues]
      ' 9> sCI     =  [CheckIn]
      '10> sCIC    =  [CheckInComment]
      '11> sCiType =  [CheckinType]

      LogMessage("-- Uploading document [" & Data(4) & "] to SharePoint [" & Data(3) & "] ...", LogMessageEnum.eNormal,
                 CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
      ' Progress messages pass the AutoLog flag from the first row of gSettingsRuntime as the
      ' third argument, while every error message in this module passes True instead.
      LogMessage(" • webservice URL: " & Data(2), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

      ' Data is changed in place, so UpdateLookup, which receives this same array later, re-splits
      ' a metadata string that uses only MASTER_SEP_M as its entry separator.
      If (Data(8).Contains(MASTER_SEP_6)) Then Data(8) = Replace(Data(8), MASTER_SEP_6, MASTER_SEP_M)

      ' Lookup columns are not sent with the copy; this flag only records that at least one
      ' exists, so that UpdateLookup is called after the upload.
      Dim hasLookup As Boolean = False

      Using SharePointCopy = New SharePointCopy

        ' The Copy service lives under the site URL in Data(2), and the Lists and SiteData proxies
        ' below are built the same way from that one value.
        SharePointCopy.Url = Data(2) & "/_vti_bin/Copy.asmx"

        ' Data(5) picks the authentication. LOGIN uses user Data(6), password Data(7) and domain
        ' Data(1); ONLINE uses cookies from GetAuthCookies; any other value, including an empty
        ' one, uses the process's default credentials.
        Select Case Data(5)

          Case "LOGIN"
            LogMessage(" • using login credentials, username=" & Data(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            SharePointCopy.Credentials = New NetworkCredential(Data(6), Data(7), Data(1))

          Case "ONLINE"
            LogMessage(" • using online credentials, username=" & Data(6), LogMessageEnum.eNormal,
                       CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            SharePointCopy.CookieContainer = modSharePointInfo.GetAuthCookies(New Uri(Data(2)), Data(6), Data(7))
            ' When no cookies come back, the sub leaves without logging Done. The Using block
            ' still disposes the proxy.
            If SharePointCopy.CookieContainer Is Nothing Then
              Exit Sub
            End If

          Case Else
            LogMessage(" • using default network credentials", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            SharePointCopy.Credentials = CredentialCache.DefaultCredentials
        End Select

        Dim CopyResult1 As New CopyResult()
        Dim CopyResult2 As New CopyResult()
        ' This array is passed to CopyIntoItems, and the result loop below reads one entry per
        ' destination from it.
        Dim copyResultArray() As CopyResult = {CopyResult1, CopyResult2}

        ' Starts empty and grows by one slot for each recognized entry that is neither ContentType
        ' nor Lookup. With no metadata, an empty field list is sent with the copy.
        Dim NoFields() As FieldInformation = {}
        Dim Field1 As New FieldInformation()

        Dim strCTValue As String = ""
        Dim strCTColumn As String = ""
        ' Keeps the text after the last slash of the folder. For example, "Docs/Reports" gives
        ' "Reports". A value with no slash, or one ending in a slash, does not match and is kept
        ' whole.
        Dim strFileN As String = System.Text.RegularExpressions.Regex.Replace(Data(3), ".*/([^/]+)$", "$1")

        If (Data(8) <> "") Then

          Dim indexMD As Integer = 0
          ' Each non-empty entry is split by MASTER_SEP_7 into column name (0), type (1) and value
          ' (2). An entry with fewer than three parts makes the index access throw, and the outer
          ' Catch then abandons the whole upload.
          Dim metadataStrArray() As String = Split(Data(8), MASTER_SEP_M, , CompareMethod.Text)
          For Each metadataStr As String In metadataStrArray
            If (metadataStr <> "") Then
              Dim metadataArray() As String = Split(metadataStr, MASTER_SEP_7, , CompareMethod.Text)
              Dim flagRecognized As Boolean = True
              ' Each type name maps to the FieldType of the same name. ContentType is only
              ' remembered, and if it appears twice the last entry wins; it is applied after the
              ' upload by UpdateContentType.
              Select Case metadataArray(1)
                Case "ContentType"
                  strCTColumn = metadataArray(0)
                  strCTValue = metadataArray(2)
                Case "Lookup"
                  hasLookup = True
                Case "Text"
                  ' ReDim Preserve grows the array by one while keeping the earlier fields. For
                  ' example, two Text entries followed by a Choice leave three fields at indexes 0
                  ' to 2, with indexMD ending at 3.
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Text
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "User"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.User
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "DateTime"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.DateTime
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "AllDayEvent"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.AllDayEvent
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Boolean"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Boolean
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Calculated"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Calculated
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Choice"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Choice
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Computed"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Computed
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Counter"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Counter
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Currency"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Currency
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "File"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.File
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "GridChoice"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.GridChoice
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Guid"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Guid
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Integer"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Integer
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "ModStat"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.ModStat
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "MultiChoice"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.MultiChoice
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Note"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Note
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Number"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Number
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "Recurrence"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.Recurrence
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                Case "URL"
                  ReDim Preserve NoFields(indexMD)
                  Field1 = New FieldInformation()
                  Field1.DisplayName = metadataArray(0)
                  Field1.type = FieldType.URL
                  Field1.Value = metadataArray(2)
                  NoFields(indexMD) = Field1
                  indexMD += 1
                ' An unknown type adds no field. The loop logs a warning and goes on with the next
                ' entry.
                Case Else
                  flagRecognized = False
              End Select

              ' ContentType and Lookup entries count as recognized, so they are logged as added
              ' even though they are not in NoFields.
              If (flagRecognized) Then
                LogMessage(" • added metadata [" & metadataArray(1) & "]: " & metadataArray(0) & "=" & metadataArray(2), LogMessageEnum.eNormal,
                           CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
              Else
                LogMessage(" • WARNING: unknown metadata column [" & metadataArray(1) & "]", LogMessageEnum.eWarning,
                           CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
              End If

            End If
          Next

        End If 'If (Data(8) <> "") Then

        ' The whole file is read into memory. If the path in Data(4) does not exist, FileMode.Open
        ' throws before anything is sent, and the check-in step is skipped as well.
        Using fs = New FileStream(Data(4), FileMode.Open, FileAccess.Read)
          Dim file(fs.Length - 1) As Byte
          Dim retFile(fs.Length - 1) As Byte
          fs.Read(file, 0, Convert.ToInt32(fs.Length))

          LogMessage(" • uploading...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

          Try
            ' The destination is the folder in Data(3) plus only the file name from the local
            ' path. For example, folder "lib/sub" and file "C:\tmp\a.pdf" give "lib/sub/a.pdf".
            Dim UploadedFilePath() As String = {(Data(3) & "/" & Path.GetFileName(Data(4)))}

            ' The same bare file name is sent as the source name. Only a return value of 0 leads
            ' to the per-destination handling; any other value skips it without a log line.
            Dim destinationKind As Long = SharePointCopy.CopyIntoItems(Path.GetFileName(Data(4)), UploadedFilePath, NoFields, file, copyResultArray)

            If (destinationKind = 0) Then

              Dim i As Integer = 0

              ' i runs alongside the For Each, so copyResultArray(i) is the same entry as result.
              ' A result counts as successful when its ErrorMessage is Nothing.
              For Each result As CopyResult In copyResultArray

                If (copyResultArray(i).ErrorMessage Is Nothing) Then

                  LogMessage(" • upload operation completed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                  ' Update lookups
                  If hasLookup Then
                    ' Lookups are applied before the content type, and both follow only a
                    ' successful result. They use the DestinationUrl that result reports, which
                    ' GetDocumentInfo resolves into an item ID and a list.
                    UpdateLookup(strFileN, Path.GetFileName(Data(4)), Data, copyResultArray(i).DestinationUrl)
                  End If

                  ' Update Content Type
                  If (strCTValue <> "") Then
                    UpdateContentType(strFileN, Path.GetFileName(Data(4)), strCTValue, strCTColumn, Data, copyResultArray(i).DestinationUrl)
                  End If

                  LogMessage(" • document was uploaded to: " & copyResultArray(i).DestinationUrl, LogMessageEnum.eNormal,
                             CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                Else

                  LogMessage(">>> ERROR: upload operation failed! [" & copyResultArray(i).ErrorMessage & "] (" & copyResultArray(i).ErrorCode.ToString & ")",
                             LogMessageEnum.eError, True)

                End If

                i += 1

              Next

            End If
          Catch ex As SoapException
            ' A SOAP fault from the copy is logged, with its Detail text when present, but it does
            ' not end the sub, so the check-in below can still run.
            LogMessage(">>> ERROR in " & gCommandName & ", Message: " & ex.Message, eError, True)
            If (ex.Detail IsNot Nothing AndAlso ex.Detail.InnerText <> "") Then
              LogMessage(">>> ERROR in " & gCommandName & ", Detail: " & ex.Detail.InnerText, eError, True)
            End If
          End Try

        End Using

        ' Checkin
        If (Data(9) = "1") Then
          ' Check-in runs only when Data(9) is exactly "1". It happens after the file stream is
          ' closed, and it does not depend on whether the copy succeeded.
          Checkin(Data)
        End If

      End Using

      ' Reached only when no exception escaped and no early Exit Sub happened.
      LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

    Catch ex As Exception
      LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
    End Try
  End Sub

  ''' <summary>
  ''' Sets one content-type column on the uploaded item. The item ID and list come from
  ''' GetDocumentInfo, the list and view IDs from GetListAndView, and the change is sent as a single
  ''' Update batch through Lists.asmx.
  ''' </summary>
  Public Sub UpdateContentType(strListName As String, strFilename As String, contentType As String, strContentTypeColumn As String, Data() As String,
                               strDestinationURL As String)
    Try

      ' This proxy is separate from the one used for the copy, so for ONLINE the cookies are
      ' requested again.
      Using SharePointLists = New SharePointLists

        SharePointLists.Url = Data(2) & "/_vti_bin/Lists.asmx"

        Select Case Data(5)

          Case "LOGIN"
            SharePointLists.Credentials = New NetworkCredential(Data(6), Data(7), Data(1))
          Case "ONLINE"
            SharePointLists.CookieContainer = modSharePointInfo.GetAuthCookies(New Uri(Data(2)), Data(6), Data(7))
            If SharePointLists.CookieContainer Is Nothing Then
              Exit Sub
            End If
          Case Else
            SharePointLists.Credentials = CredentialCache.DefaultCredentials
        End Select

        ' Get Item Info
        Dim docInfo As String() = GetDocumentInfo(Data, strDestinationURL)
        ' Both slots are Nothing when GetDocumentInfo failed or returned early.
        Dim itemID As String = docInfo(0)
        ' VB string comparison treats Nothing like an empty string, so when the list name was not
        ' found the update below is skipped and only GetDocumentInfo's own log line remains.
        Dim listName As String = docInfo(1)

        ' Update
        If (listName <> "") Then

          Dim listID As String = ""
          Dim viewID As String = ""

          Try
            ' An empty view name asks for the default view. The Name attribute of the first child
            ' is read as the list ID, and that of the second child as the view ID.
            Dim nodeResult As XmlNode = (SharePointLists.GetListAndView(listName, ""))

            listID = nodeResult.ChildNodes(0).Attributes("Name").Value
            viewID = nodeResult.ChildNodes(1).Attributes("Name").Value

            Dim xmlDoc = New XmlDocument()

            Dim xmlBatch As XmlElement

            xmlBatch = xmlDoc.CreateElement("Batch")

            ' OnError Continue lets the batch go on past a failing method; this batch carries a
            ' single method.
            xmlBatch.SetAttribute("OnError", "Continue")
            xmlBatch.SetAttribute("ListVersion", "1")
            xmlBatch.SetAttribute("ViewName", viewID)

            ' The ID field picks the item and FSObjType 0 marks it as a file. Column name and
            ' value are inserted as raw markup, so they must already be valid XML text; otherwise
            ' setting InnerXml throws and the outer Catch logs it.
            xmlBatch.InnerXml = "<Method ID='1' Cmd='Update'>" &
                                "<Field Name='ID'>" & itemID & "</Field>" &
                                "<Field Name='FSObjType'>0</Field>" &
                                "<Field Name='" & strContentTypeColumn & "'>" & contentType & "</Field>" &
                                "</Method>"

            SharePointLists.UpdateListItems(listID, xmlBatch)

          Catch ex As SoapException
            ' List and view IDs are logged to help trace the fault. They stay empty when
            ' GetListAndView itself raised it.
            LogMessage(">>> ERROR in UpdateContentType, ListID: [" & listID & "], ViewID: [" & viewID & "]", eError, True)
            LogMessage(">>> ERROR in UpdateContentType, Message: " & ex.Message, eError, True)
            If (ex.Detail IsNot Nothing AndAlso ex.Detail.InnerText <> "") Then
              LogMessage(">>> ERROR in UpdateContentType, Detail: " & ex.Detail.InnerText, eError, True)
            End If
          End Try

        End If

      End Using

    Catch ex As Exception
      ' One level of InnerException is logged as well. The error is not rethrown, so the upload
      ' flow carries on.
      LogMessage(">>> ERROR in UpdateContentType: " & ex.Message, eError, True)
      If ex.InnerException IsNot Nothing Then
        LogMessage(">>> ERROR in UpdateContentType: " & ex.InnerException.Message, eError, True)
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Writes every Lookup entry from Data(8) onto the uploaded item in one Update method. It
  ''' resolves the item and list through GetDocumentInfo and sends the batch to Lists.asmx,
  ''' following the same pattern as UpdateContentType.
  ''' </summary>
  Public Sub UpdateLookup(strListName As String, strFilename As String, Data() As String, strDestinationURL As String)
    Try

      Using SharePointLists = New SharePointLists

        SharePointLists.Url = Data(2) & "/_vti_bin/Lists.asmx"

        Select Case Data(5)

          Case "LOGIN"
            SharePointLists.Credentials = New NetworkCredential(Data(6), Data(7), Data(1))
          Case "ONLINE"
            SharePointLists.CookieContainer = modSharePointInfo.GetAuthCookies(New Uri(Data(2)), Data(6), Data(7))
            If SharePointLists.CookieContainer Is Nothing Then
              Exit Sub
            End If
          Case Else
            SharePointLists.Credentials = CredentialCache.DefaultCredentials
        End Select

        ' Get Item Info
        Dim docInfo As String() = GetDocumentInfo(Data, strDestinationURL)
        Dim itemID As String = docInfo(0)
        Dim listName As String = docInfo(1)

        ' Update
        If (listName <> "") Then

          Dim listID As String = ""
          Dim viewID As String = ""
          Dim xmlLookup As String = ""

          Try
            Dim nodeResult As XmlNode = (SharePointLists.GetListAndView(listName, ""))

            listID = nodeResult.ChildNodes(0).Attributes("Name").Value
            viewID = nodeResult.ChildNodes(1).Attributes("Name").Value

            Dim xmlDoc = New XmlDocument()

            Dim xmlBatch As XmlElement

            xmlBatch = xmlDoc.CreateElement("Batch")

            xmlBatch.SetAttribute("OnError", "Continue")
            xmlBatch.SetAttribute("ListVersion", "1")
            xmlBatch.SetAttribute("ViewName", viewID)

            ' The method always starts with the item's ID field. Lookup fields are appended in the
            ' loop, and the closing tag is added after it.
            xmlLookup = "<Method ID='1' Cmd='Update'>" & "<Field Name='ID'>" & itemID & "</Field>"

            ' Data(8) is re-parsed here rather than handed over from RunSharePointUpload. It
            ' relies on the separator replacement already made to the shared array.
            Dim metadataStrArray() As String = Split(Data(8), MASTER_SEP_M, , CompareMethod.Text)

            For Each metadataStr As String In metadataStrArray

              If (metadataStr <> "") Then

                Dim metadataArray() As String = Split(metadataStr, MASTER_SEP_7, , CompareMethod.Text)

                ' Only Lookup entries are used, since the other types were sent with the copy. For
                ' example, entries of type Text, Lookup and Lookup give an ID field plus two
                ' lookup fields.
                Select Case metadataArray(1)

                  Case "Lookup"
                    xmlLookup &= "<Field Name='" & metadataArray(0) & "'>" & metadataArray(2) & "</Field>"

                End Select

              End If

            Next

            xmlLookup &= "</Method>"

            xmlBatch.InnerXml = xmlLookup

            SharePointLists.UpdateListItems(listID, xmlBatch)

          Catch ex As SoapException
            LogMessage(">>> ERROR in UpdateLookup, Message: " & ex.Message, eError, True)
            If (ex.Detail IsNot Nothing AndAlso ex.Detail.InnerText <> "") Then
              LogMessage(">>> ERROR in UpdateLookup, Detail: " & ex.Detail.InnerText, eError, True)
            End If
            LogMessage(">>> ERROR in UpdateLookup, itemID: [" & itemID & "], listID: [" & listID & "], viewID: [" & viewID & "], listName: [" & listName &
                       "]", eError, True)
            ' The full method markup is logged so the exact values sent can be checked against the
            ' fault.
            LogMessage(">>> ERROR in UpdateLookup, Query: " & xmlLookup, eError, True)
          End Try

        End If

      End Using

    Catch ex As Exception
      LogMessage(">>> ERROR in UpdateLookup: " & ex.Message, eError, True)
      If ex.InnerException IsNot Nothing Then
        LogMessage(">>> ERROR in UpdateLookup: " & ex.InnerException.Message, eError, True)
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Checks in the file at the same folder-plus-file-name path used for the upload, with comment
  ''' Data(10) and the check-in type named in Data(11).
  ''' </summary>
  Public Sub Checkin(Data() As String)
    Try

      Using SharePointLists = New SharePointLists

        SharePointLists.Url = Data(2) & "/_vti_bin/Lists.asmx"

        Select Case Data(5)

          Case "LOGIN"
            SharePointLists.Credentials = New NetworkCredential(Data(6), Data(7), Data(1))
          Case "ONLINE"
            SharePointLists.CookieContainer = modSharePointInfo.GetAuthCookies(New Uri(Data(2)), Data(6), Data(7))
            If SharePointLists.CookieContainer Is Nothing Then
              Exit Sub
            End If
          Case Else
            SharePointLists.Credentials = CredentialCache.DefaultCredentials
        End Select

        ' Checkin
        Dim checkinMode As String = ""
        ' Minor gives "0", Major "1" and Overwrite "2". Any other text leaves checkinMode empty,
        ' and the empty string is still sent.
        Select Case Data(11)
          Case "Minor" : checkinMode = "0"
          Case "Major" : checkinMode = "1"
          Case "Overwrite" : checkinMode = "2"
        End Select

        Try
          ' CheckInFile returns False when the file could not be checked in; that case is logged
          ' as an error without an exception.
          If (SharePointLists.CheckInFile((Data(3) & "/" & Path.GetFileName(Data(4))), Data(10), checkinMode)) Then
            LogMessage(" • file checked-in, comment=" & Data(10) & " [" & Data(11) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
          Else
            LogMessage(">>> ERROR: file could not be checked-in", LogMessageEnum.eError, True)
          End If
        Catch ex As SoapException
          LogMessage(">>> ERROR in Checkin, Message: " & ex.Message, eError, True)
          If (ex.Detail IsNot Nothing AndAlso ex.Detail.InnerText <> "") Then
            LogMessage(">>> ERROR in Checkin, Detail: " & ex.Detail.InnerText, eError, True)
          End If
        End Try

      End Using

    Catch ex As Exception
      LogMessage(">>> ERROR in Checkin: " & ex.Message, eError, True)
      If ex.InnerException IsNot Nothing Then
        LogMessage(">>> ERROR in Checkin: " & ex.InnerException.Message, eError, True)
      End If
    End Try
  End Sub

#End Region

#Region "Otras funciones"

  ''' <summary>
  ''' Looks up the item behind an uploaded URL through SiteData.asmx. It returns a two-slot array:
  ''' slot 0 holds the item ID, and slot 1 holds the value that callers pass to GetListAndView as
  ''' the list name.
  ''' </summary>
  Private Function GetDocumentInfo(Data() As String, strURL As String) As String()
    ' The slots stay Nothing unless GetURLSegments succeeds, and callers test slot 1 to decide
    ' whether to update.
    Dim retDocInfo(1) As String
    Try
      Dim itemID As String = ""

      Using SharePointSiteData = New SharePointSiteData

        SharePointSiteData.Url = Data(2) & "/_vti_bin/SiteData.asmx"

        Select Case Data(5)

          Case "LOGIN"
            SharePointSiteData.Credentials = New NetworkCredential(Data(6), Data(7), Data(1))
          Case "ONLINE"
            SharePointSiteData.CookieContainer = modSharePointInfo.GetAuthCookies(New Uri(Data(2)), Data(6), Data(7))
            If SharePointSiteData.CookieContainer Is Nothing Then
              ' Returning the unfilled array makes both callers skip their update.
              Return retDocInfo
            End If
          Case Else
            SharePointSiteData.Credentials = CredentialCache.DefaultCredentials
        End Select

        ' Get item info
        Dim wFile As String = ""
        Dim nProgID As String = ""
        Dim nScope As String = ""

        Try
          ' The URL is decoded first, so percent-escapes such as %20 become plain characters.
          ' wFile, nProgID, nScope and itemID are filled as outputs of the call, and of these only
          ' itemID and nScope are returned.
          If (SharePointSiteData.GetURLSegments(HttpUtility.UrlDecode(strURL), wFile, nProgID, nScope, itemID)) Then
            retDocInfo(0) = itemID
            retDocInfo(1) = nScope
          Else
            LogMessage(">>> ERROR in GetDocumentInfo: can't get information from url: " & HttpUtility.UrlDecode(strURL), LogMessageEnum.eError,
                       True)
          End If
        Catch ex As SoapException
          LogMessage(">>> ERROR in GetDocumentInfo, Message: " & ex.Message, eError, True)
          If (ex.Detail IsNot Nothing AndAlso ex.Detail.InnerText <> "") Then
            LogMessage(">>> ERROR in GetDocumentInfo, Detail: " & ex.Detail.InnerText, eError, True)
          End If
        End Try

      End Using

    Catch ex As Exception
      LogMessage(">>> ERROR in GetDocumentInfo: " & ex.Message, eError, True)
    End Try
    ' Every path ends here or at the early return, so the caller always gets an array even after a
    ' logged error.
    Return retDocInfo
  End Function

#End Region

End Module
