' Copies the settings held in gConfiguration and the colour settings held in gConfigManager into
' the controls of the main form's default instance, so the options screen shows the current
' configuration. LoadFormConfig reads these globals and writes only to the form, except for the
' global gShowIdent and the workflow view's autosize property, which it also sets. The
' configuration must be loaded before the call, since a missing gConfiguration leaves the form
' untouched. SetUserVar, in the same module, has an empty body.
Imports System.Security
''' <summary>
''' ----------------------------------------------------------------------------------------------------------------
''' Modulo:     	    modManagerCommon.vb
''' Object:     	    modManagerCommon
''' ----------------------------------------------------------------------------------------------------------------
''' </summary>
Partial Module modManagerCommon

    ''' <summary>
    ''' Fills the form field by field in one pass. Any exception stops the pass at that point:
    ''' controls assigned before the failure keep their new values and later ones keep their old
    ''' ones, and the error is shown in a warning box instead of reaching the caller.
    ''' </summary>
    Friend Sub LoadFormConfig()
        Dim dFormMain As frmMain

        Try
            ' frmMain here is the Visual Basic default form instance, so the values land on the
            ' form the user sees, not on a new copy.
            dFormMain = frmMain
            ' When no configuration has been loaded, nothing is written and the form keeps
            ' whatever it already shows.
            If Not gConfiguration Is Nothing Then
                dFormMain.txtDaemonDescription.Text = gConfiguration.Title
                ' An empty title makes the status label fall back to the product name plus the
                ' instance number. For example, product name "App" and dInstance 2 give "App #2".
                ' A non-empty title leaves the label unchanged.
                If gConfiguration.Title = "" Then
                    frmMain.lblStatusName.Text = gInfo.ProductName & " #" & dInstance
                End If
                dFormMain.txtBackupDirectory.Text = gConfiguration.BackupDirectory
                dFormMain.chkAutoBackup.Checked = gConfiguration.AutoBackup
                ' The generation count is converted to text for the combo box, so a value of 5
                ' shows as "5".
                dFormMain.cmbAutoBackup.Text = gConfiguration.BackupGenerations.ToString
                dFormMain.txtMajor.Text = gConfiguration.MajorVersion
                dFormMain.txtMinor.Text = gConfiguration.MinorVersion
                dFormMain.txtRevision.Text = gConfiguration.RevisionVersion

                dFormMain.txtMailServer1Name.Text = gConfiguration.MailServer1Name
                dFormMain.txtMailServer1Port.Text = gConfiguration.MailServer1Port
                dFormMain.txtMailServer1Username.Text = gConfiguration.MailServer1Username
                dFormMain.txtMailServer1Password.Text = gConfiguration.MailServer1Password
                dFormMain.txtMailServer1Timeout.Text = gConfiguration.MailServer1Timeout
                dFormMain.chkMailServer1SSL.Checked = gConfiguration.MailServer1SSL

                dFormMain.txtLogDirectory.Text = gConfiguration.LogDirectory
                dFormMain.chkLog2Disk.Checked = gConfiguration.EnableLogging
                dFormMain.chkAutologInternal.Checked = gConfiguration.AutoLogInternal
                dFormMain.chkVerboseLogging.Checked = gConfiguration.VerboseLogging
                dFormMain.chkMonitorWarning.Checked = gConfiguration.MonitorWarning
                dFormMain.chkMonitorError.Checked = gConfiguration.MonitorError

                dFormMain.chkLog2Database.Checked = gConfiguration.Log2Database
                dFormMain.chkOnlyLogErrors.Checked = gConfiguration.LogErrors
                dFormMain.txtLog2DatabaseTablename.Text = gConfiguration.LogTable
                dFormMain.chkLogOnlineQueries.Checked = gConfiguration.LogQueries
                dFormMain.txtQueryLogTablename.Text = gConfiguration.LogQueryTable
                ' The database-log navigation item is enabled only when database logging is on, so
                ' its settings can only be reached when they apply.
                dFormMain.navLog2Database.Enabled = gConfiguration.Log2Database
                dFormMain.chkBackgroundLogging.Checked = gConfiguration.BackgroundLogging
                dFormMain.cmbBLbuffer.Text = gConfiguration.BackgroundLoggingBuffer
                ' Each of the five listed levels gets its display name. A value outside these
                ' cases leaves the combo box text as it was.
                Select Case gConfiguration.DebugLoggingLevel
                    Case enumDebugLogging.None
                        dFormMain.cmbDebugLogging.Text = "None"
                    Case enumDebugLogging.All
                        dFormMain.cmbDebugLogging.Text = "All"
                    Case enumDebugLogging.System
                        dFormMain.cmbDebugLogging.Text = "System"
                    Case enumDebugLogging.Pairing
                        dFormMain.cmbDebugLogging.Text = "Pairing"
                    Case enumDebugLogging.Pooling
                        dFormMain.cmbDebugLogging.Text = "Pooling"
                End Select
                dFormMain.chkProcesReadOnly.Checked = gConfiguration.ProcesReadOnly
                dFormMain.chkACR.Checked = gConfiguration.AutomaticCrashRecovery
                dFormMain.chkShowNotStable.Checked = gConfiguration.ShowUnstableMessages
                dFormMain.chkShowIdent.Checked = gConfiguration.ShowCommandIdentifier
                ' The global is set together with the checkbox, so code reading gShowIdent sees
                ' the configured value without going through the form.
                gShowIdent = gConfiguration.ShowCommandIdentifier
                dFormMain.chkDisableAllLog.Checked = gConfiguration.DisableAllLog
                dFormMain.chkFilterCS.Checked = gConfiguration.FiltersNotCaseSensitive
                dFormMain.chkHideUnregistered.Checked = gConfiguration.HideUnregisteredPlugins
                dFormMain.chkValidate.Checked = gConfiguration.Validation
                dFormMain.chkEnablePairing.Checked = gConfiguration.Pairing

                dFormMain.txtRCport.Text = gConfiguration.RemoteControlPort
                dFormMain.txtSyslogDaemonPort.Text = gConfiguration.SyslogDaemonPort

                dFormMain.chkMonitorThread.Checked = gConfiguration.MonitorDaemon
                dFormMain.txtMonitorRestartDelay.Text = gConfiguration.MonitorDaemonDelay.ToString
                dFormMain.cmbGridlines.Text = gConfiguration.GridLines
                dFormMain.chkPluginLateBinding.Checked = gConfiguration.PluginLateBinding
                dFormMain.cmbMainFont.Text = gConfiguration.MainFont
                dFormMain.cmbGroupState.Text = gConfiguration.GroupState

                ' The workflow and group colours come from gConfigManager, which this method does
                ' not check for Nothing. If it is Nothing, the catch block reports the error and
                ' the remaining controls below stay unchanged.
                dFormMain.colEnabled.BackColor = gConfigManager.WorkflowColorEnabled
                dFormMain.colEnabled.ForeColor = gConfigManager.WorkflowColorEnabledText
                dFormMain.colDisabled.BackColor = gConfigManager.WorkflowColorDisabled
                dFormMain.colDisabled.ForeColor = gConfigManager.WorkflowColorDisabledText
                dFormMain.colStandby.BackColor = gConfigManager.WorkflowColorStandby
                dFormMain.colStandby.ForeColor = gConfigManager.WorkflowColorStandbyText

                dFormMain.chkWorkflowRowSameColor.Checked = gConfigManager.WorkflowRowSameColor

                dFormMain.colGroup.BackColor = gConfigManager.defaultColorGroup
                dFormMain.colGroup.ForeColor = gConfigManager.defaultColorGroupText
                dFormMain.colSubgroup.BackColor = gConfigManager.defaultColorSubgroup
                dFormMain.colSubgroup.ForeColor = gConfigManager.defaultColorSubgroupText
                dFormMain.colSeparator.BackColor = gConfigManager.defaultColorSeparator
                dFormMain.colSeparator.ForeColor = gConfigManager.defaultColorSeparatorText

                dFormMain.chkAutosizeWorkflowColumn.Checked = gConfiguration.AutosizeWorkflowColumn
                dFormMain.chkDaemonTabStatus.Checked = gConfiguration.ShowDaemonTabStatus
                dFormMain.chkIncludeTriggerStatus.Checked = gConfiguration.ShowTriggerTabStatus
                dFormMain.chkRestartConfirmation.Checked = gConfiguration.RestartConfirmation
                dFormMain.cmbDefaultMonitorView.Text = gConfiguration.DefaultMonitorView

                dFormMain.chkAutoStartServices.Checked = gConfiguration.AutoStartServices

                ' Only the exact strings "SERVER" and "REMOTE" pick those options. Any other
                ' value, including an empty one, selects local validation.
                Select Case gConfiguration.ValidationOption
                    Case "SERVER"
                        dFormMain.optValidationServer.Checked = True
                    Case "REMOTE"
                        dFormMain.optValidationRemote.Checked = True
                    Case Else
                        dFormMain.optValidationLocal.Checked = True
                End Select
                dFormMain.txtRemoteLoginServerName.Text = gConfiguration.RemoteLoginServerName
                dFormMain.txtRemoteLoginServerPort.Text = gConfiguration.RemoteLoginServerPort

                dFormMain.txtRCpassword.Text = gConfiguration.RemoteControlFileTransferPassword

                dFormMain.chkTracking.Checked = gConfiguration.Tracking
                dFormMain.chkAutoTracking.Checked = gConfiguration.AutoTracking
                dFormMain.chkLogPoolActivity.Checked = gConfiguration.LogPoolActivity

                ' Workflow
                dFormMain.myView.AutosizeWorkflowColumn = gConfiguration.AutosizeWorkflowColumn
            End If
            ' Only the local reference is cleared; the default form instance stays alive.
            dFormMain = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadFormConfig", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' Both parameters are ignored and the body is empty, so a call changes no state.
    ''' </summary>
    Friend Sub SetUserVar(ByVal dummy1 As String, ByVal dummy2 As String)


    End Sub

End Module
