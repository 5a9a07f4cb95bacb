Option Explicit On

Imports Amazon
Imports Amazon.Glacier
Imports Amazon.Glacier.Transfer
Imports Amazon.Glacier.Model
Imports Amazon.S3
Imports Amazon.S3.Model
Imports Amazon.Runtime


Module modAwsGlacierCreateVault

    Friend Sub RunAwsGlacierCreateVault(ByVal Data() As String, ByVal orgData() As String)

        'Creates a vault in Amazon Glacier
        'Data(1) - (String) Service region (example: "us-east-1")
        'Data(2) - (String) AWS key ID
        'Data(3) - (String) AWS secret access key
        'Data(4) - (String) vault name

        Try

            ' Normal messages are written only when the AutoLog flag in the first settings row is
            ' set; error lines pass True and are always logged.
            LogMessage("-- Creating vault [" & Data(4) & "] on Amazon Glacier [" & Data(1) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            'find the region
            Dim gRegionEndpoint As RegionEndpoint = Nothing
            ' Data(1) must equal a region's ToString text or system name exactly, case included.
            For Each tRegion In RegionEndpoint.EnumerableAllRegions
                If tRegion.ToString = Data(1) OrElse tRegion.SystemName = Data(1) Then
                    gRegionEndpoint = tRegion
                    Exit For
                End If
            Next
            ' Without a matching region no client is built and no vault is created.
            If gRegionEndpoint Is Nothing Then
                LogMessage(">>> ERROR in " & gCommandName & ": Could not determine RegionEndpoint!", LogMessageEnum.eError, True)
                Exit Sub
            End If

            LogMessage(" • connecting...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            Using gGlacierClient As New ArchiveTransferManager(Data(2), Data(3), gRegionEndpoint)

            LogMessage(" • creating vault [" & Data(4) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            gGlacierClient.CreateVault(Data(4))

            LogMessage(" • vault created", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End Using

        Catch ex As Exception
            ' Exceptions from the client or CreateVault end here and are only logged, never
            ' rethrown.
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
