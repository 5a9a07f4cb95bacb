' Renders a report held on a remote reporting server and saves the rendered bytes to a file.
' Parameters arrive as one string: items are split by MASTER_SEP_M, and each item is split into
' name and value by MASTER_SEP_7. Credentials are set only for the "LOGIN" mode. Server warnings
' are logged, and any error ends the run with a log entry.
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports System.Net

Module modMSreport
    Friend Sub RunMSreport(ByVal Data() As String, ByVal orgData() As String)

        'Data(0)    OPTIONALID
        'Data(1)    REQUIRED    Report Server
        'Data(2)    REQUIRED    Report Name
        'Data(3)    REQUIRED    Server Authentication
        'Data(4)    OPTIONAL    Username
        'Data(5)    OPTIONAL    Password
        'Data(6)    OPTIONAL    PDF Filename
        'Data(7)    REQUIRED    Rendering Format
        'Data(8)    OPTIONAL    Report Parameters

        Try

            LogMessage("-- Generating report [" & Data(1) & "][" & Data(2) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            '---create report viewer
            Using myReportViewer As New ReportViewer

                '---get report parameters
                Dim myParameters As New List(Of ReportParameter)
                ' An empty parameter string yields one empty item, which the loop below skips.
                Dim repParameters() As String = Split(Data(8), MASTER_SEP_M, -1, CompareMethod.Text)

                For Each rparameter As String In repParameters
                    If rparameter <> "" Then
                        ' Element 0 is the name and element 1 the value. An item with no
                        ' MASTER_SEP_7 has no element 1 and throws, ending the run.
                        Dim myParameter As New ReportParameter(Split(rparameter, MASTER_SEP_7, -1, CompareMethod.Text)(0))
                        myParameter.Values.Add(Split(rparameter, MASTER_SEP_7, -1, CompareMethod.Text)(1))
                        myParameters.Add(myParameter)
                        LogMessage(" • " & Split(rparameter, MASTER_SEP_7, -1, CompareMethod.Text)(0) & "=" & Split(rparameter, MASTER_SEP_7, -1, CompareMethod.Text)(1), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    End If
                Next

                '---process report
                With myReportViewer
                    .ServerReport.ReportServerUrl = New Uri(Data(1))
                    .ServerReport.ReportPath = Data(2)
                    ' Only the exact, case-sensitive text "LOGIN" uses the given username and
                    ' password.
                    If Data(3) = "LOGIN" Then
                        LogMessage(" • Using network credentials (username=" & Data(4) & ")", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                        .ServerReport.ReportServerCredentials.NetworkCredentials = New NetworkCredential(Data(4), Data(5))
                    Else
                        LogMessage(" • Using Default credentials", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    End If
                    .ProcessingMode = ProcessingMode.Remote
                    If myParameters.Count > 0 Then .ServerReport.SetParameters(myParameters)

                    '---run report
                    Dim StreamsIDs() As String = Nothing
                    Dim Warnings() As Warning = Nothing

                    LogMessage(" • rendering report (" & Data(7) & ") ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    ' The format string is passed through to the server, and the output comes back
                    ' as one byte array.
                    Dim bytes As Byte() = .ServerReport.Render(Data(7), Nothing, "", "", "", StreamsIDs, Warnings)
                    '---get warnings
                    For Each myWarning As Warning In Warnings
                        LogMessage(">>> WARNING In " & gCommandName & ": " & myWarning.Message, LogMessageEnum.eWarning, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    Next
                    LogMessage(" • saving report to file [" & Data(6) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    ' FileMode.Create overwrites an existing file of the same name.
                    Using fs As FileStream = New FileStream(Data(6), FileMode.Create)
                        fs.Write(bytes, 0, bytes.Length)
                        fs.Close()
                    End Using

                End With

            End Using

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

End Module
