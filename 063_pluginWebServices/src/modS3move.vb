' Moves an object between S3 buckets by copying it to the destination bucket and key and then
' deleting the source, using credentials and an endpoint taken from the Data array. Data(1)
' selects the endpoint, Data(2) and Data(3) are the access key and secret key, Data(4) and Data(5)
' are the source bucket and key, and Data(6) and Data(7) are the destination bucket and key. Both
' endpoint branches run the same copy-then-delete sequence, and failures are logged rather than
' raised to the caller.
Imports Amazon.S3
Imports Amazon.S3.Model
Imports pluginWebServices.modCommon

Module modS3move
    Friend Sub RunS3move(Data() As String, orgData() As String)
        Try
            ' The AutoLog flag from the first row of gSettingsRuntime is passed with each normal
            ' message, while error messages always pass True.
            LogMessage("-- Moving object [" & Data(4) & "/" & Data(5) & "] to [" & Data(6) & "/" & Data(7) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            LogMessage(" • service URL: " & Data(1), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            Dim config As New Amazon.S3.AmazonS3Config

            Dim targetRegion As Amazon.RegionEndpoint = Nothing

            If Data(1).StartsWith("http") = True Then

                config.ServiceURL = Data(1)

                Using Client As New AmazonS3Client(Data(2), Data(3), config)

                    Try

                        Dim request As New CopyObjectRequest()

                        request.SourceBucket = Data(4)
                        request.DestinationBucket = Data(6)
                        request.SourceKey = Data(5)
                        request.DestinationKey = Data(7)

                        ' The delete below runs only if this copy returns without throwing; a
                        ' failed copy jumps to the [copy] catch and the source is left in place.
                        Client.CopyObject(request)

                        Try

                            Dim request2 As New DeleteObjectRequest()
                            request2.BucketName = Data(4)
                            request2.Key = Data(5)

                            ' If this delete fails after a successful copy, the object exists at
                            ' both locations and only the [delete] error records it.
                            Client.DeleteObject(request2)

                            LogMessage(" • successfully moved document", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                        Catch ex As Exception
                            LogMessage(">>> ERROR in S3move [delete]: " & ex.Message, LogMessageEnum.eError, True)
                        End Try

                    Catch ex As Exception
                        LogMessage(">>> ERROR in S3move [copy]: " & ex.Message, LogMessageEnum.eError, True)
                    End Try
                End Using

            Else

                ' The match is exact against each region's string form or system name. With no match,
                ' targetRegion stays Nothing.
                For Each region As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
                    If region.ToString = Data(1) OrElse region.SystemName = Data(1) Then
                        targetRegion = region
                        Exit For
                    End If
                Next

                ' Same copy-then-delete sequence as the service URL branch, but the client is
                ' bound to the looked-up region instead.
                Using Client As New AmazonS3Client(Data(2), Data(3), targetRegion)

                    Try

                        Dim request As New CopyObjectRequest()

                        request.SourceBucket = Data(4)
                        request.DestinationBucket = Data(6)
                        request.SourceKey = Data(5)
                        request.DestinationKey = Data(7)

                        Client.CopyObject(request)

                        Try

                            Dim request2 As New DeleteObjectRequest()
                            request2.BucketName = Data(4)
                            request2.Key = Data(5)

                            Client.DeleteObject(request2)

                            LogMessage(" • successfully moved document", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

                        Catch ex As Exception
                            LogMessage(">>> ERROR in S3move [delete]: " & ex.Message, LogMessageEnum.eError, True)
                        End Try

                    Catch ex As Exception
                        LogMessage(">>> ERROR in S3move [copy]: " & ex.Message, LogMessageEnum.eError, True)
                    End Try
                End Using

            End If

            ' The inner catches swallow copy and delete errors, so "-- Done" is logged even when
            ' the move failed; only errors outside them, such as a missing Data element or a
            ' failing client construction, skip it via the outer catch.
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub
End Module
