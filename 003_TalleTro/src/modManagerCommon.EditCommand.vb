' Opens the configuration dialog for one workflow command and returns that command's settings as a
' single separator-joined string. The saved settings are stripped of PWIDENT and split into the
' shared array garrData, with gData and gCommandName also set. A Select then trims garrData to the
' field count of each built-in command and picks its dialog. Names with no built-in case go to
' SetupPlugin instead. The caller gets gData back when the dialog closes with OK, and "" on
' Cancel, on AbortWorkflowTree or on any exception.
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.Layout

Partial Module modManagerCommon

    Friend Function EditCommand(ByVal strCommand As String, ByVal setupData As String) As String

        Try

            ' The split uses CompareMethod.Text, so the separator is matched without regard to
            ' case. Saved data "a", "b", "c" yields three elements, and the later ReDim Preserve
            ' pads or truncates that count to fit the chosen command.
            If setupData <> "" Then
                gData = Replace(setupData, PWIDENT, "")
                garrData = Split(gData, MASTER_SEP_5, -1, CompareMethod.Text)
            Else
                ' A new command has no saved data, so garrData starts as MAXDATA+1 blank slots.
                gData = ""
                ReDim garrData(MAXDATA)  'added in V5.12
            End If
            Dim myForm As Form
            ' Nothing entries become "" so dialogs can read each slot as a string. Slots added by
            ' a later ReDim Preserve are not covered by this loop and start as Nothing.
            For i As Integer = 0 To garrData.Length - 1
                garrData(i) = If(garrData(i), "")
            Next

            ' The name is kept in shared state before any dialog or plugin is opened.
            gCommandName = strCommand
            Select Case gCommandName
                Case "SendMail"
                    ' SendMail is rebuilt from gData rather than garrData. It matches no case in
                    ' the next Select, so it reaches the plugin branch with this rewritten gData,
                    ' while garrData keeps the original split.
                    Dim arrMail() As String = Split(gData, MASTER_SEP_5, -1, CompareMethod.Text)
                    ' Padding to MAXDATA+1 guarantees that indices 0 and 11 to 15 exist even when
                    ' the saved string had fewer fields.
                    ReDim Preserve arrMail(MAXDATA)
                    ' These server settings come from the global configuration on every edit, so
                    ' any values saved at these indices are replaced each time.
                    arrMail(0) = gConfiguration.MailServer1Name   'make sure to use the standard default for a new command
                    arrMail(11) = gConfiguration.MailServer1Port    'make sure to use the standard default for a new command
                    arrMail(13) = gConfiguration.MailServer1Username
                    arrMail(14) = gConfiguration.MailServer1Password
                    arrMail(12) = gConfiguration.MailServer1Timeout    'make sure to use the standard default for a new command
                    arrMail(15) = gConfiguration.MailServer1SSL    'make sure to use the standard default for a new command
                    gData = ""
                    ' A separator is appended after every element, including the last, so the
                    ' rebuilt gData always ends with MASTER_SEP_5.
                    For Each tmp As String In arrMail
                        gData = gData & tmp & MASTER_SEP_5
                    Next
            End Select
            Select Case strCommand
                Case "ErrorAction"
                    ' Each ReDim Preserve sets the upper bound the dialog expects. Older data with
                    ' fewer fields gets extra Nothing slots, and data with more fields is cut to
                    ' this size.
                    ReDim Preserve garrData(5) 'backward compatible with older releases
                    myForm = New frmCommandErrorAction
                Case "AbortWorkflowTree"
                    'no dialog for this shape, there is nothing to configure
                    MessageBox.Show("There is nothing to configure!", "Abort Workflow Tree", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Returning "" here skips both the dialog and the isValidPlugin check below.
                    Return ""
                Case "BackupConfig"
                    ReDim Preserve garrData(7)
                    myForm = New frmCommandBackupConfig
                Case "OnCondition"
                    ReDim Preserve garrData(4)
                    myForm = New frmCommandOnCondition
                Case "DoWhile"
                    ReDim Preserve garrData(11)
                    myForm = New frmCommandDoWhile
                Case "ForkWorkflow"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandForkWorkflow
                Case "IfThenElse"
                    ReDim Preserve garrData(17)
                    myForm = New frmCommandIfThenElse
                Case "ForNext"
                    ReDim Preserve garrData(9)
                    myForm = New frmCommandForNext
                Case "Reschedule"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandReschedule
                Case "SelectCase"
                    ReDim Preserve garrData(40)
                    myForm = New frmCommandSelectCase
                Case "CollectErrors"
                    ReDim Preserve garrData(3)
                    myForm = New frmCommandCollectErrors
                Case "ForEach"
                    ReDim Preserve garrData(19)
                    myForm = New frmCommandForEach
                Case "LogControl"
                    ReDim Preserve garrData(3)
                    myForm = New frmCommandLogControl
                Case "LoadConfig"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandLoadConfig

                Case "StopDaemon"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandStopDaemon
                Case "RestartDaemon"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandRestartDaemon
                Case "SetWorkflow"
                    ReDim Preserve garrData(27)
                    myForm = New frmCommandSetWorkflow
                Case "JobTicket"
                    ReDim Preserve garrData(43)
                    myForm = New frmCommandJobTicket
                Case "Tracking"
                    ReDim Preserve garrData(35)
                    myForm = New frmCommandTracking
                Case "TrackingAddFlow"
                    ReDim Preserve garrData(5)
                    myForm = New frmCommandTrackingAddFlow
                Case "TrackingDeleteFlow"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandTrackingDeleteFlow
                Case "TrackingAddGroup"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandTrackingAddGroup
                Case "TrackingDeleteGroup"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandTrackingDeleteGroup
                Case "TrackingUpdateJob"
                    ReDim Preserve garrData(7)
                    myForm = New frmCommandTrackingUpdateLog
                Case "TrackingUpdateStep"
                    ReDim Preserve garrData(6)
                    myForm = New frmCommandTrackingUpdateStep
                Case "TrackingUpdateFlow"
                    ReDim Preserve garrData(4)
                    myForm = New frmCommandTrackingUpdateFlow
                Case "OpenDatabase"
                    ReDim Preserve garrData(33)
                    myForm = New frmCommandOpenDatabase
                Case "QueryDatabase"
                    ReDim Preserve garrData(10)
                    myForm = New frmCommandQueryDatabase
                ' Both command names share one dialog, and only the caption set below tells them
                ' apart.
                Case "Excel2DB", "CSV2DB"
                    ReDim Preserve garrData(11)
                    myForm = New frmCommandExcel2DB
                    myForm.Text = strCommand & " Properties"

                Case "ProcesMonitor"
                    ReDim Preserve garrData(2)
                    myForm = New frmCommandProcesMonitor
                Case "CloseHandle"
                    ReDim Preserve garrData(2)
                    myForm = New frmCommandCloseHandle
                Case "rsMoveFirst"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandrsMoveFirst
                Case "rsMoveNext"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandrsMoveNext
                ' rsGetTable, rsGetTables and rsGetColumns share one dialog class. In this method
                ' they differ only in array size (3, 2 and 3) and in the caption.
                Case "rsGetTable"
                    ReDim Preserve garrData(3)
                    myForm = New frmCommandrsGetTables
                    myForm.Text = "rsGetTable Properties"
                Case "rsGetTables"
                    ReDim Preserve garrData(2)
                    myForm = New frmCommandrsGetTables
                    myForm.Text = "rsGetTables Properties"
                Case "rsGetColumns"
                    ReDim Preserve garrData(3)
                    myForm = New frmCommandrsGetTables
                    myForm.Text = "rsGetColumns Properties"
                Case "rsMoveTo"
                    ReDim Preserve garrData(3)
                    myForm = New frmCommandrsMoveTo
                Case "rsOutput2Database"
                    ReDim Preserve garrData(16)
                    myForm = New frmCommandrsOutput2Database
                Case "rsOutput2File"
                    ReDim Preserve garrData(68)
                    myForm = New frmCommandrsOutput2File
                Case "WriteBlob2File"
                    ReDim Preserve garrData(2)
                    myForm = New frmCommandWriteBlob2File
                Case "rsOutput2Log"
                    ReDim Preserve garrData(4)
                    myForm = New frmCommandrsOutput2Log
                Case "rsFileList"
                    ReDim Preserve garrData(2)
                    myForm = New frmCommandrsFileList
                Case "rsReport"
                    ReDim Preserve garrData(4)
                    myForm = New frmCommandrsReport
                Case "BeginTransaction"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandBeginTrans
                Case "CommitTransaction"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandCommitTrans
                Case "RollbackTransaction"
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandRollbackTrans
                Case "ADinfo" 'added in B1.1
                    ReDim Preserve garrData(10)
                    myForm = New frmCommandADinfo
                Case "ReadEventLog"
                    ReDim Preserve garrData(11)
                    myForm = New frmCommandReadEventLog
                Case "RunStoredProcedure" 'added in V2.1 10/18/2011
                    ReDim Preserve garrData(2)
                    myForm = New frmCommandRunStoredProcedure
                Case "rsFunction"
                    ReDim Preserve garrData(5) 'added in V2.6 3/6/2014
                    myForm = New frmCommandrsFunction
                Case "rsExport2File" 'V4.6.3
                    ReDim Preserve garrData(3)
                    myForm = New frmCommandrsExport2File
                Case "UpdateWebConfig" 'added in V4.2 9/1/2021
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandUpdateWebConfig
                Case "FTPlist", "FTPSlist", "SFTPlist"
                    'added in V4.3 11/14/2021
                    ReDim Preserve garrData(28)
                    myForm = New frmCommandFTPlist
                Case "XMLimport"
                    ReDim Preserve garrData(9) 'added in V4.4.6 8/3/2022
                    myForm = New frmCommandXMLimport
                Case "ReadRSS" 'added in V5.0 7/7/2023
                    ReDim Preserve garrData(8)
                    myForm = New frmCommandReadRSS
                Case "SecureFileUpload" 'added in V5.2 12/20/2023
                    ReDim Preserve garrData(5)
                    myForm = New frmCommandSecureFileUpload
                Case "SecureFileDownload" 'added in V5.3 1/23/2024
                    ReDim Preserve garrData(6)
                    myForm = New frmCommandSecureFileDownload
                Case "PDF_GetPDFsummary" 'added in V5.18 12/12/2025
                    ReDim Preserve garrData(1)
                    myForm = New frmCommandPDFGetPDFsummary

                ' A name with no built-in case is passed to SetupPlugin together with the current
                ' gData.
                Case Else
                    'check against command name found in plugin
                    gData = SetupPlugin(strCommand, gData)
                    ' An empty result from the plugin means nothing is saved. Otherwise the
                    ' plugin's string is returned as is, and the dialog code below is never
                    ' reached.
                    If gData = "" Then
                        Return ""
                    Else
                        Return gData
                    End If
            End Select

            ' The dialog is shown only when isValidPlugin returns True for this name. Otherwise a
            ' warning is shown and control falls through to the final Return gData.
            If isValidPlugin(strCommand) = False Then
                MessageBox.Show(strCommand & " is an unknown command!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Using disposes the dialog once it closes, whichever button was pressed.
                Using myForm
                    ' The dialog is modal and owned by frmMain. On OK, the contents of gData at
                    ' that moment become the saved settings string.
                    If myForm.ShowDialog(frmMain) = DialogResult.OK Then
                        Return gData
                    Else
                        Return ""
                    End If
                End Using
            End If
            ' Reached only after the unknown-command warning. It returns the stripped input
            ' string, not "".
            Return gData

        Catch ex As Exception
            ' Any exception shown here leads to the final Return "", so the caller treats it as a
            ' cancelled edit.
            MessageBox.Show(ex.Message, "EditCommand", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ""
    End Function

End Module
