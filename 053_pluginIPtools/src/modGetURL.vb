' Downloads the resource at a URL over HTTP and, depending on option flags in Data, writes the
' returned text to a file, to a variable, or to both. RunGetURL fills in defaults, configures a
' new Http component, runs a blocking Get and then copies TransferredData into the module field
' strData. While Get runs, the event handlers below only log the start and end of the transfer and
' any component error. Any exception is logged with the current command name, and the component is
' disposed in Finally.
Imports nsoftware.IPWorks
Imports System.IO
Imports System.Text

Module modGetURL
    Private WithEvents lHTTP As Http
    Private strData As String

    Friend Sub RunGetURL(Data() As String, orgData() As String)
        Try
            ' A blank timeout becomes 300 seconds and a blank encoding becomes "Default", so the
            ' Integer.Parse and GetEncoding calls below always receive a value.
            If Data(6) = "" Then Data(6) = "300"
            If Data(7) = "" Then Data(7) = "Default"

            LogMessage("-- Get URL [" & Data(1) & "]...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))

            strData = ""
            lHTTP = New Http
            With lHTTP
                .Config("GuiAvailable=False")
                .Config("AbsoluteTimeout=True")
                .FollowRedirects = HttpFollowRedirects.frAlways
                .TransferredDataLimit = 0

                ' Data(6) is in seconds; a non-numeric value makes Integer.Parse throw, so the run
                ' ends in Catch before any request is sent.
                .Timeout = Integer.Parse(Data(6))
                LogMessage(" • timeout set to " & Data(6) & " sec.", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
                .Get(Data(1))
                strData = .TransferredData
            End With

            ' Each output is switched on separately by "1": Data(2) writes to the file at Data(3),
            ' and Data(4) stores the text in a variable.
            If Data(2) = "1" Then
                ' Save data to file
                Dim lEncoding As Encoding = GetEncoding(Data(7), "")
                Dim lFileNameAndPath As String = Data(3)
                File.WriteAllText(lFileNameAndPath, strData, lEncoding)
                LogMessage(" • URL saved to file [" & Data(3) & "] (encoding=" & Data(7) & ")", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

            If Data(4) = "1" Then
                ' Save data to variable
                Save2Variable(orgData(5), strData)
                LogMessage(" • URL saved to variable [" & orgData(5) & "]", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        Finally
            lHTTP.Dispose()
        End Try

    End Sub

    Private Sub lHTTP_OnEndTransfer(sender As Object, e As HttpEndTransferEventArgs) Handles lHTTP.OnEndTransfer
        LogMessage(" > End Transfer", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
    End Sub

    Private Sub lHTTP_OnError(sender As Object, e As HttpErrorEventArgs) Handles lHTTP.OnError
        LogMessage(">>> ERROR: " & e.Description, LogMessageEnum.eError, True)
    End Sub

    Private Sub lHTTP_OnStartTransfer(sender As Object, e As HttpStartTransferEventArgs) Handles lHTTP.OnStartTransfer
        LogMessage(" > Start Transfer...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0)("AutoLog")))
    End Sub
End Module
