' Publishes a daemon instance's progress as one delimited string in the registry value StatInfo,
' under a key built from company, short product name and instance number. A status code such as
' -1, -2 or -3 is written for cleared, catch-up and trigger-update states. Otherwise it writes the
' active workflow's identity, file count, 1-based file position and current item name. Fields are
' joined with MASTER_SEP_7.
Imports System.ServiceProcess
Imports System.Management
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Environment
Imports System.Timers

Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types
Imports ActiproSoftware.Products.SyntaxEditor

Imports nsoftware.IPWorks
Imports nsoftware.IPWorksZip
Imports nsoftware.IPWorksSSH

Imports quavinor.modDatabase
Imports quavinor.modFunctions
Imports quavinor.modFileIO
Imports quavinor.modTriggerGlacier

Imports System.Reflection
Imports Amazon.S3.Model
Imports quavinor.modWorker
Imports quavinor.modWorkerUI

Partial Module modCommonDaemons

    ''' <summary>
    ''' Cases are checked in priority order: bClear, then _CATCHUP_, then an active workflow with a
    ''' non-empty name. If there is no such workflow and neither flag is set, nothing is written and
    ''' the previous value stays.
    ''' </summary>
    Private Sub UpdateStatistics(bTriggerUpdate As Boolean, bTriggerInfo As String, Optional bClear As Boolean = False)
        Try
            If bClear = True Then
                ' Clearing writes code -1 with an empty info field, the same string used as the
                ' fallback when writing fails.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "StatInfo", MASTER_SEP_7 & "-1" & MASTER_SEP_7 & MASTER_SEP_7)
            Else
                If _CATCHUP_ = True Then
                    ' Catch-up mode overrides any workflow detail, even if a workflow is active.
                    My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "StatInfo", MASTER_SEP_7 & "-2" & MASTER_SEP_7 & MASTER_SEP_7)
                Else
                    If Not gActiveWorkflow Is Nothing Then
                        If gActiveWorkflow.Name <> "" Then
                            If bTriggerUpdate = True Then
                                ' A trigger update carries the caller's bTriggerInfo text in the
                                ' info field, after code -3.
                                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "StatInfo", MASTER_SEP_7 & "-3" & MASTER_SEP_7 & bTriggerInfo & MASTER_SEP_7)
                            Else
                                ' For example, ID "7" becomes "WF007". PadLeft does not shorten
                                ' IDs that are already three or more characters long.
                                Dim strStats As String = "WF" & gActiveWorkflow.ID.PadLeft(3, "0"c) & "]#[" & gActiveWorkflow.Name & MASTER_SEP_7
                                ' If the queue lookup throws, the concatenated result is never
                                ' assigned. strStats then keeps only the header and is still
                                ' written.
                                Try
                                    Select Case gActiveWorkflow.Trigger
                                        Case enumTrigger.eAmazonGlacierArchive
                                            ' Count, then the 1-based position, then the archive
                                            ' name. For example, CurrentFile 0 of 5 files gives
                                            ' "5" and "1". Only the column name differs across
                                            ' trigger types.
                                            strStats = strStats & gActiveWorkflow.FileListCount.ToString & MASTER_SEP_7 & (gActiveWorkflow.CurrentFile + 1).ToString & MASTER_SEP_7 & gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldGlacierArchiveName").ToString
                                        Case enumTrigger.eS3
                                            strStats = strStats & gActiveWorkflow.FileListCount.ToString & MASTER_SEP_7 & (gActiveWorkflow.CurrentFile + 1).ToString & MASTER_SEP_7 & gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldS3key").ToString
                                        Case enumTrigger.eFTP
                                            strStats = strStats & gActiveWorkflow.FileListCount.ToString & MASTER_SEP_7 & (gActiveWorkflow.CurrentFile + 1).ToString & MASTER_SEP_7 & gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFtpFilename").ToString
                                        Case enumTrigger.eHotfolder
                                            strStats = strStats & gActiveWorkflow.FileListCount.ToString & MASTER_SEP_7 & (gActiveWorkflow.CurrentFile + 1).ToString & MASTER_SEP_7 & gActiveWorkflow.FileQueue.DefaultView(gActiveWorkflow.CurrentFile).Item("fldFilePathName").ToString
                                        ' Other trigger types report -1 and an empty item field
                                        ' after the header.
                                        Case Else
                                            strStats = strStats & "-1" & MASTER_SEP_7 & MASTER_SEP_7
                                    End Select
                                Catch ex As Exception
                                End Try
                                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "StatInfo", strStats)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure above falls back to the -1 string. The error is logged only if that
            ' fallback write also fails.
            Try
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Daemon" & dInstance, "StatInfo", MASTER_SEP_7 & "-1" & MASTER_SEP_7 & MASTER_SEP_7)

            Catch exx As Exception
                LogEvent("ERROR in UpdateStatistics: " & ex.Message, EventLogEntryType.Error)
            End Try
        End Try
    End Sub
End Module
