' Uploads one local file to a TFTP server. RunTFTPupload creates a new Tftp component, fills it
' from the positional Data array and calls PutFile, and the OnEndTransfer handler logs completion.
' Any exception, such as a non-numeric timeout in Data(2), is caught and logged as an error.
Imports nsoftware.IPWorks

Module modTFTPupload

    Private WithEvents lTFTP As Tftp

    Friend Sub RunTFTPupload(ByVal Data() As String, ByVal orgData() As String)

        Try

            lTFTP = New Tftp

            LogMessage("-- TFTP uploading [" & Data(3) & "] to [" & Data(4) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            With lTFTP

                .Interrupt()
                .Timeout = Integer.Parse(Data(2))
                .RetransmitTimeout = 5
                .TFTPServer = Data(1)
                .LocalFile = Data(3)
                ' Data(3) is the local path and Data(4) the remote name, the reverse of the
                ' download module.
                .RemoteFile = Data(4)

                ' execute
                .PutFile()

            End With

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub
    Private Sub lTFTP_OnEndTransfer(sender As Object, e As TftpEndTransferEventArgs) Handles lTFTP.OnEndTransfer
        LogMessage(" • transfer complete", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
    End Sub


End Module
