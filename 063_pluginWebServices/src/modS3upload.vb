' Uploads a local file to an S3 bucket as one object with optional user metadata, choosing the
' endpoint the same way as the move command: a Data(1) starting with "http" becomes the service
' URL, otherwise it is matched against known region names. Data(2) and Data(3) are the access key
' and secret key, Data(4) the bucket, Data(5) the object key, Data(6) the local file path and
' Data(7) an encoded metadata list. Any exception ends the upload and is logged by the single
' outer handler.
Imports Amazon.S3
Imports Amazon.S3.Model

Module modS3upload
    Friend Sub RunS3upload(Data() As String, orgData() As String)
        Try
            LogMessage("-- Uploading document [" & Data(6) & "] to [" & Data(4) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • service URL: " & Data(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim config As New Amazon.S3.AmazonS3Config

            Dim targetRegion As Amazon.RegionEndpoint = Nothing

            If Data(1).StartsWith("http") = True Then
                config.ServiceURL = Data(1)

                Using Client As New AmazonS3Client(Data(2), Data(3), config)

                    Dim request As New PutObjectRequest()
                    request.BucketName = Data(4)
                    request.Key = Data(5)

                    ' Data(7) holds entries separated by MASTER_SEP_M, each a name and value
                    ' separated by MASTER_SEP_7; for example name1, MASTER_SEP_7, v1,
                    ' MASTER_SEP_M, name2, MASTER_SEP_7, v2 adds two metadata pairs. Empty
                    ' entries, such as one after a trailing separator, and entries with an empty
                    ' name are skipped, and separators match case-insensitively because of
                    ' CompareMethod.Text.
                    If Data(7) <> "" Then
                        For Each item As String In Split(Data(7), MASTER_SEP_M, -1, CompareMethod.Text)
                            If item <> "" Then
                                Dim items() As String = Split(item, MASTER_SEP_7, -1, CompareMethod.Text)
                                If items(0) <> "" Then
                                    ' An entry with a name must contain MASTER_SEP_7, because
                                    ' items(1) is read without a length check; otherwise the
                                    ' exception aborts the upload before PutObject.
                                    request.Metadata.Add(items(0), items(1))
                                    LogMessage(" • added metadata: " & items(0) & "=" & items(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                End If
                            End If
                        Next
                    End If

                    ' PutObject reads the object body from this local path.
                    request.FilePath = Data(6)

                    Client.PutObject(request)

                End Using

            Else

                For Each region As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
                    If region.ToString = Data(1) OrElse region.SystemName = Data(1) Then
                        targetRegion = region
                        Exit For
                    End If
                Next

                ' With no region match, targetRegion is still Nothing here and is passed to the
                ' client as is.
                Using Client As New AmazonS3Client(Data(2), Data(3), targetRegion)

                    Dim request As New PutObjectRequest()
                    request.BucketName = Data(4)
                    request.Key = Data(5)

                    If Data(7) <> "" Then
                        For Each item As String In Split(Data(7), MASTER_SEP_M, -1, CompareMethod.Text)
                            If item <> "" Then
                                Dim items() As String = Split(item, MASTER_SEP_7, -1, CompareMethod.Text)
                                If items(0) <> "" Then
                                    request.Metadata.Add(items(0), items(1))
                                    LogMessage(" • added metadata: " & items(0) & "=" & items(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                                End If
                            End If
                        Next
                    End If

                    request.FilePath = Data(6)

                    Client.PutObject(request)

                End Using

            End If

            ' Reached only when PutObject returned without throwing, since any earlier exception
            ' jumps to the catch below.
            LogMessage(" • successfully uploaded document", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
End Module
