Partial Class frmLib
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLib))
        Me.picTriggerWorkflowLarge = New System.Windows.Forms.PictureBox()
        Me.picTriggerWorkflowSmall = New System.Windows.Forms.PictureBox()
        Me.picTriggerSyslogLarge = New System.Windows.Forms.PictureBox()
        Me.picTriggerSyslogSmall = New System.Windows.Forms.PictureBox()
        Me.picTriggerProcessLarge = New System.Windows.Forms.PictureBox()
        Me.picTriggerProcessSmall = New System.Windows.Forms.PictureBox()
        Me.picTriggerOnConditionLarge = New System.Windows.Forms.PictureBox()
        Me.picTriggerOnConditionSmall = New System.Windows.Forms.PictureBox()
        Me.picTriggerJobTicketSmall = New System.Windows.Forms.PictureBox()
        Me.picTriggerJobTicketLarge = New System.Windows.Forms.PictureBox()
        Me.picTriggerEventLogLarge = New System.Windows.Forms.PictureBox()
        Me.picTriggerEventLogSmall = New System.Windows.Forms.PictureBox()
        Me.picReadRSSSmall = New System.Windows.Forms.PictureBox()
        Me.picReadRSSLarge = New System.Windows.Forms.PictureBox()
        Me.picFTPlistSmall = New System.Windows.Forms.PictureBox()
        Me.picFTPlistLarge = New System.Windows.Forms.PictureBox()
        Me.picrsExport2FileSmall = New System.Windows.Forms.PictureBox()
        Me.picrsExport2FileLarge = New System.Windows.Forms.PictureBox()
        Me.picrsFunctionSmall = New System.Windows.Forms.PictureBox()
        Me.picrsFunctionLarge = New System.Windows.Forms.PictureBox()
        Me.picrsFileListSmall = New System.Windows.Forms.PictureBox()
        Me.picrsFileListLarge = New System.Windows.Forms.PictureBox()
        Me.picrsOutput2LogSmall = New System.Windows.Forms.PictureBox()
        Me.picrsOutput2LogLarge = New System.Windows.Forms.PictureBox()
        Me.picRunStoredProcedureSmall = New System.Windows.Forms.PictureBox()
        Me.picRunStoredProcedureLarge = New System.Windows.Forms.PictureBox()
        Me.picReadEventLogSmall = New System.Windows.Forms.PictureBox()
        Me.picReadEventLogLarge = New System.Windows.Forms.PictureBox()
        Me.picADinfoSmall = New System.Windows.Forms.PictureBox()
        Me.picADinfoLarge = New System.Windows.Forms.PictureBox()
        Me.picXMLimportSmall = New System.Windows.Forms.PictureBox()
        Me.picXMLimportLarge = New System.Windows.Forms.PictureBox()
        Me.picRollbackTransactionSmall = New System.Windows.Forms.PictureBox()
        Me.picRollbackTransactionLarge = New System.Windows.Forms.PictureBox()
        Me.picCommitTransactionSmall = New System.Windows.Forms.PictureBox()
        Me.picCommitTransactionLarge = New System.Windows.Forms.PictureBox()
        Me.picBeginTransactionSmall = New System.Windows.Forms.PictureBox()
        Me.picBeginTransactionLarge = New System.Windows.Forms.PictureBox()
        Me.picOutput2FileSmall = New System.Windows.Forms.PictureBox()
        Me.picOutput2FileLarge = New System.Windows.Forms.PictureBox()
        Me.picOutput2DatabaseSmall = New System.Windows.Forms.PictureBox()
        Me.picOutput2DatabaseLarge = New System.Windows.Forms.PictureBox()
        Me.picrsMoveNextSmall = New System.Windows.Forms.PictureBox()
        Me.picrsMoveNextLarge = New System.Windows.Forms.PictureBox()
        Me.picrsMoveFirstSmall = New System.Windows.Forms.PictureBox()
        Me.picrsMoveFirstLarge = New System.Windows.Forms.PictureBox()
        Me.picCloseHandleSmall = New System.Windows.Forms.PictureBox()
        Me.picCloseHandleLarge = New System.Windows.Forms.PictureBox()
        Me.picExcel2DBSmall = New System.Windows.Forms.PictureBox()
        Me.picExcel2DBLarge = New System.Windows.Forms.PictureBox()
        Me.picQueryDatabaseSmall = New System.Windows.Forms.PictureBox()
        Me.picQueryDatabaseLarge = New System.Windows.Forms.PictureBox()
        Me.picOpenDatabaseSmall = New System.Windows.Forms.PictureBox()
        Me.picOpenDatabaseLarge = New System.Windows.Forms.PictureBox()
        Me.picTrackingUpdateJobSmall = New System.Windows.Forms.PictureBox()
        Me.picTrackingUpdateJobLarge = New System.Windows.Forms.PictureBox()
        Me.picTrackingDeleteFlowSmall = New System.Windows.Forms.PictureBox()
        Me.picTrackingDeleteFlowLarge = New System.Windows.Forms.PictureBox()
        Me.picTrackingAddFlowSmall = New System.Windows.Forms.PictureBox()
        Me.picTrackingAddFlowLarge = New System.Windows.Forms.PictureBox()
        Me.picIconTrackingSmall = New System.Windows.Forms.PictureBox()
        Me.picIconTrackingLarge = New System.Windows.Forms.PictureBox()
        Me.picJobTicketSmall = New System.Windows.Forms.PictureBox()
        Me.picJobTicketLarge = New System.Windows.Forms.PictureBox()
        Me.picSetWorkflowSmall = New System.Windows.Forms.PictureBox()
        Me.picSetWorkflowLarge = New System.Windows.Forms.PictureBox()
        Me.picForEachSmall = New System.Windows.Forms.PictureBox()
        Me.picForEachLarge = New System.Windows.Forms.PictureBox()
        Me.picSelectCaseSmall = New System.Windows.Forms.PictureBox()
        Me.picSelectCaseLarge = New System.Windows.Forms.PictureBox()
        Me.picRestartDaemonSmall = New System.Windows.Forms.PictureBox()
        Me.picRestartDaemonLarge = New System.Windows.Forms.PictureBox()
        Me.picReScheduleSmall = New System.Windows.Forms.PictureBox()
        Me.picReScheduleLarge = New System.Windows.Forms.PictureBox()
        Me.picErrorActionSmall = New System.Windows.Forms.PictureBox()
        Me.picErrorActionLarge = New System.Windows.Forms.PictureBox()
        Me.picOnConditionSmall = New System.Windows.Forms.PictureBox()
        Me.picOnConditionLarge = New System.Windows.Forms.PictureBox()
        Me.picLogControlSmall = New System.Windows.Forms.PictureBox()
        Me.picLogControlLarge = New System.Windows.Forms.PictureBox()
        Me.picLoadConfigSmall = New System.Windows.Forms.PictureBox()
        Me.picLoadConfigLarge = New System.Windows.Forms.PictureBox()
        Me.picIfThenElseSmall = New System.Windows.Forms.PictureBox()
        Me.picIfThenElseLarge = New System.Windows.Forms.PictureBox()
        Me.picForNextSmall = New System.Windows.Forms.PictureBox()
        Me.picForNextLarge = New System.Windows.Forms.PictureBox()
        Me.picForkWorkflowSmall = New System.Windows.Forms.PictureBox()
        Me.picForkWorkflowLarge = New System.Windows.Forms.PictureBox()
        Me.picDoWhileSmall = New System.Windows.Forms.PictureBox()
        Me.picDoWhileLarge = New System.Windows.Forms.PictureBox()
        Me.picCollectErrorsSmall = New System.Windows.Forms.PictureBox()
        Me.picCollectErrorsLarge = New System.Windows.Forms.PictureBox()
        Me.picIconPDFtoolsSmall = New System.Windows.Forms.PictureBox()
        Me.picIconPDFtoolsLarge = New System.Windows.Forms.PictureBox()
        Me.picStartDisabled = New System.Windows.Forms.PictureBox()
        Me.picStartStandby = New System.Windows.Forms.PictureBox()
        Me.picStartWorkflow = New System.Windows.Forms.PictureBox()
        Me.picTriggerHotfolderSmall = New System.Windows.Forms.PictureBox()
        Me.picTriggerHotfolder = New System.Windows.Forms.PictureBox()
        Me.picTriggers = New System.Windows.Forms.PictureBox()
        Me.picServiceError = New System.Windows.Forms.PictureBox()
        Me.picShadow = New System.Windows.Forms.PictureBox()
        Me.picServiceRefresh = New System.Windows.Forms.PictureBox()
        Me.picServiceStop = New System.Windows.Forms.PictureBox()
        Me.picMissingSmall = New System.Windows.Forms.PictureBox()
        Me.picMissingLarge = New System.Windows.Forms.PictureBox()
        Me.picWorkflowStartSmall = New System.Windows.Forms.PictureBox()
        Me.picWorkflowStartLarge = New System.Windows.Forms.PictureBox()
        Me.picPluginLibrarySmall = New System.Windows.Forms.PictureBox()
        Me.picPluginLibraryLarge = New System.Windows.Forms.PictureBox()
        Me.picCategorySmall = New System.Windows.Forms.PictureBox()
        Me.picCategoryLarge = New System.Windows.Forms.PictureBox()
        Me.picIconSmallStopDaemon = New System.Windows.Forms.PictureBox()
        Me.picIconStopDaemon = New System.Windows.Forms.PictureBox()
        Me.picIconSmallRestartDaemon = New System.Windows.Forms.PictureBox()
        Me.picIconRestartDaemon = New System.Windows.Forms.PictureBox()
        Me.lblDisabled = New System.Windows.Forms.Label()
        Me.lblEnabled = New System.Windows.Forms.Label()
        Me.lblStandby = New System.Windows.Forms.Label()
        Me.lblShared = New System.Windows.Forms.Label()
        Me.lblDisabledLight = New System.Windows.Forms.Label()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.lblWarningLight = New System.Windows.Forms.Label()
        Me.lblStandbyLight = New System.Windows.Forms.Label()
        Me.lblEnabledAlternate = New System.Windows.Forms.Label()
        Me.picServiceStart = New System.Windows.Forms.PictureBox()
        Me.picWorkflow = New System.Windows.Forms.PictureBox()
        Me.picBackupConfigSmall = New System.Windows.Forms.PictureBox()
        Me.picBackupConfigLarge = New System.Windows.Forms.PictureBox()
        Me.picOpen = New System.Windows.Forms.PictureBox()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.picStartPaired = New System.Windows.Forms.PictureBox()
        Me.picStandbyPaired = New System.Windows.Forms.PictureBox()
        Me.picProcesMonitorSmall = New System.Windows.Forms.PictureBox()
        Me.picProcesMonitorLarge = New System.Windows.Forms.PictureBox()
        Me.picClose2 = New System.Windows.Forms.PictureBox()
        Me.picOpen2 = New System.Windows.Forms.PictureBox()
        Me.picRemoteUploadSmall = New System.Windows.Forms.PictureBox()
        Me.picRemoteUploadLarge = New System.Windows.Forms.PictureBox()
        Me.picCategorySmallClosed = New System.Windows.Forms.PictureBox()
        Me.picInfo = New System.Windows.Forms.PictureBox()
        Me.picVisualExporterSmall = New System.Windows.Forms.PictureBox()
        Me.picVisualExporterLarge = New System.Windows.Forms.PictureBox()
        Me.picAbortWorkflowTreeSmall = New System.Windows.Forms.PictureBox()
        Me.picAbortWorkflowTreeLarge = New System.Windows.Forms.PictureBox()
        Me.picEditGreen = New System.Windows.Forms.PictureBox()
        CType(Me.picTriggerWorkflowLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerWorkflowSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerSyslogLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerSyslogSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerProcessLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerProcessSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerOnConditionLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerOnConditionSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerJobTicketSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerJobTicketLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerEventLogLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerEventLogSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReadRSSSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReadRSSLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFTPlistSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFTPlistLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsExport2FileSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsExport2FileLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsFunctionSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsFunctionLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsFileListSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsFileListLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsOutput2LogSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsOutput2LogLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRunStoredProcedureSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRunStoredProcedureLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReadEventLogSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReadEventLogLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picADinfoSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picADinfoLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLimportSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXMLimportLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRollbackTransactionSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRollbackTransactionLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCommitTransactionSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCommitTransactionLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBeginTransactionSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBeginTransactionLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutput2FileSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutput2FileLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutput2DatabaseSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutput2DatabaseLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsMoveNextSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsMoveNextLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsMoveFirstSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picrsMoveFirstLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCloseHandleSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCloseHandleLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExcel2DBSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExcel2DBLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQueryDatabaseSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQueryDatabaseLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOpenDatabaseSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOpenDatabaseLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrackingUpdateJobSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrackingUpdateJobLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrackingDeleteFlowSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrackingDeleteFlowLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrackingAddFlowSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrackingAddFlowLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconTrackingSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconTrackingLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picJobTicketSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picJobTicketLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSetWorkflowSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSetWorkflowLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForEachSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForEachLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectCaseSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectCaseLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRestartDaemonSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRestartDaemonLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReScheduleSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReScheduleLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picErrorActionSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picErrorActionLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOnConditionSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOnConditionLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogControlSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogControlLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoadConfigSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoadConfigLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIfThenElseSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIfThenElseLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForNextSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForNextLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForkWorkflowSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForkWorkflowLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDoWhileSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDoWhileLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCollectErrorsSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCollectErrorsLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconPDFtoolsSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconPDFtoolsLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStartDisabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStartStandby, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStartWorkflow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerHotfolderSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggerHotfolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTriggers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServiceError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServiceRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServiceStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMissingSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMissingLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflowStartSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflowStartLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPluginLibrarySmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPluginLibraryLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCategorySmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCategoryLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSmallStopDaemon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconStopDaemon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSmallRestartDaemon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconRestartDaemon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServiceStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWorkflow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBackupConfigSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBackupConfigLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStartPaired, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStandbyPaired, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProcesMonitorSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProcesMonitorLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClose2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOpen2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoteUploadSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemoteUploadLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCategorySmallClosed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVisualExporterSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVisualExporterLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAbortWorkflowTreeSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAbortWorkflowTreeLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEditGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTriggerWorkflowLarge
        '
        Me.picTriggerWorkflowLarge.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerWorkflowLarge.Image = CType(resources.GetObject("picTriggerWorkflowLarge.Image"), System.Drawing.Image)
        Me.picTriggerWorkflowLarge.Location = New System.Drawing.Point(821, 14)
        Me.picTriggerWorkflowLarge.Name = "picTriggerWorkflowLarge"
        Me.picTriggerWorkflowLarge.Size = New System.Drawing.Size(48, 48)
        Me.picTriggerWorkflowLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerWorkflowLarge.TabIndex = 313
        Me.picTriggerWorkflowLarge.TabStop = False
        Me.picTriggerWorkflowLarge.Visible = False
        '
        'picTriggerWorkflowSmall
        '
        Me.picTriggerWorkflowSmall.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerWorkflowSmall.Image = CType(resources.GetObject("picTriggerWorkflowSmall.Image"), System.Drawing.Image)
        Me.picTriggerWorkflowSmall.Location = New System.Drawing.Point(884, 14)
        Me.picTriggerWorkflowSmall.Name = "picTriggerWorkflowSmall"
        Me.picTriggerWorkflowSmall.Size = New System.Drawing.Size(16, 16)
        Me.picTriggerWorkflowSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerWorkflowSmall.TabIndex = 312
        Me.picTriggerWorkflowSmall.TabStop = False
        Me.picTriggerWorkflowSmall.Visible = False
        '
        'picTriggerSyslogLarge
        '
        Me.picTriggerSyslogLarge.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerSyslogLarge.Image = CType(resources.GetObject("picTriggerSyslogLarge.Image"), System.Drawing.Image)
        Me.picTriggerSyslogLarge.Location = New System.Drawing.Point(733, 14)
        Me.picTriggerSyslogLarge.Name = "picTriggerSyslogLarge"
        Me.picTriggerSyslogLarge.Size = New System.Drawing.Size(48, 48)
        Me.picTriggerSyslogLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerSyslogLarge.TabIndex = 311
        Me.picTriggerSyslogLarge.TabStop = False
        Me.picTriggerSyslogLarge.Visible = False
        '
        'picTriggerSyslogSmall
        '
        Me.picTriggerSyslogSmall.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerSyslogSmall.Image = CType(resources.GetObject("picTriggerSyslogSmall.Image"), System.Drawing.Image)
        Me.picTriggerSyslogSmall.Location = New System.Drawing.Point(796, 14)
        Me.picTriggerSyslogSmall.Name = "picTriggerSyslogSmall"
        Me.picTriggerSyslogSmall.Size = New System.Drawing.Size(16, 16)
        Me.picTriggerSyslogSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerSyslogSmall.TabIndex = 310
        Me.picTriggerSyslogSmall.TabStop = False
        Me.picTriggerSyslogSmall.Visible = False
        '
        'picTriggerProcessLarge
        '
        Me.picTriggerProcessLarge.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerProcessLarge.Image = CType(resources.GetObject("picTriggerProcessLarge.Image"), System.Drawing.Image)
        Me.picTriggerProcessLarge.Location = New System.Drawing.Point(644, 14)
        Me.picTriggerProcessLarge.Name = "picTriggerProcessLarge"
        Me.picTriggerProcessLarge.Size = New System.Drawing.Size(48, 48)
        Me.picTriggerProcessLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerProcessLarge.TabIndex = 309
        Me.picTriggerProcessLarge.TabStop = False
        Me.picTriggerProcessLarge.Visible = False
        '
        'picTriggerProcessSmall
        '
        Me.picTriggerProcessSmall.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerProcessSmall.Image = CType(resources.GetObject("picTriggerProcessSmall.Image"), System.Drawing.Image)
        Me.picTriggerProcessSmall.Location = New System.Drawing.Point(707, 14)
        Me.picTriggerProcessSmall.Name = "picTriggerProcessSmall"
        Me.picTriggerProcessSmall.Size = New System.Drawing.Size(16, 16)
        Me.picTriggerProcessSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerProcessSmall.TabIndex = 308
        Me.picTriggerProcessSmall.TabStop = False
        Me.picTriggerProcessSmall.Visible = False
        '
        'picTriggerOnConditionLarge
        '
        Me.picTriggerOnConditionLarge.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerOnConditionLarge.Image = CType(resources.GetObject("picTriggerOnConditionLarge.Image"), System.Drawing.Image)
        Me.picTriggerOnConditionLarge.Location = New System.Drawing.Point(555, 14)
        Me.picTriggerOnConditionLarge.Name = "picTriggerOnConditionLarge"
        Me.picTriggerOnConditionLarge.Size = New System.Drawing.Size(48, 48)
        Me.picTriggerOnConditionLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerOnConditionLarge.TabIndex = 307
        Me.picTriggerOnConditionLarge.TabStop = False
        Me.picTriggerOnConditionLarge.Visible = False
        '
        'picTriggerOnConditionSmall
        '
        Me.picTriggerOnConditionSmall.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerOnConditionSmall.Image = CType(resources.GetObject("picTriggerOnConditionSmall.Image"), System.Drawing.Image)
        Me.picTriggerOnConditionSmall.Location = New System.Drawing.Point(618, 14)
        Me.picTriggerOnConditionSmall.Name = "picTriggerOnConditionSmall"
        Me.picTriggerOnConditionSmall.Size = New System.Drawing.Size(16, 16)
        Me.picTriggerOnConditionSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerOnConditionSmall.TabIndex = 306
        Me.picTriggerOnConditionSmall.TabStop = False
        Me.picTriggerOnConditionSmall.Visible = False
        '
        'picTriggerJobTicketSmall
        '
        Me.picTriggerJobTicketSmall.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerJobTicketSmall.Image = CType(resources.GetObject("picTriggerJobTicketSmall.Image"), System.Drawing.Image)
        Me.picTriggerJobTicketSmall.Location = New System.Drawing.Point(530, 14)
        Me.picTriggerJobTicketSmall.Name = "picTriggerJobTicketSmall"
        Me.picTriggerJobTicketSmall.Size = New System.Drawing.Size(16, 16)
        Me.picTriggerJobTicketSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerJobTicketSmall.TabIndex = 304
        Me.picTriggerJobTicketSmall.TabStop = False
        Me.picTriggerJobTicketSmall.Visible = False
        '
        'picTriggerJobTicketLarge
        '
        Me.picTriggerJobTicketLarge.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerJobTicketLarge.Image = CType(resources.GetObject("picTriggerJobTicketLarge.Image"), System.Drawing.Image)
        Me.picTriggerJobTicketLarge.Location = New System.Drawing.Point(467, 14)
        Me.picTriggerJobTicketLarge.Name = "picTriggerJobTicketLarge"
        Me.picTriggerJobTicketLarge.Size = New System.Drawing.Size(48, 48)
        Me.picTriggerJobTicketLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerJobTicketLarge.TabIndex = 305
        Me.picTriggerJobTicketLarge.TabStop = False
        Me.picTriggerJobTicketLarge.Visible = False
        '
        'picTriggerEventLogLarge
        '
        Me.picTriggerEventLogLarge.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerEventLogLarge.Image = CType(resources.GetObject("picTriggerEventLogLarge.Image"), System.Drawing.Image)
        Me.picTriggerEventLogLarge.Location = New System.Drawing.Point(378, 14)
        Me.picTriggerEventLogLarge.Name = "picTriggerEventLogLarge"
        Me.picTriggerEventLogLarge.Size = New System.Drawing.Size(48, 48)
        Me.picTriggerEventLogLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerEventLogLarge.TabIndex = 303
        Me.picTriggerEventLogLarge.TabStop = False
        Me.picTriggerEventLogLarge.Visible = False
        '
        'picTriggerEventLogSmall
        '
        Me.picTriggerEventLogSmall.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerEventLogSmall.Image = CType(resources.GetObject("picTriggerEventLogSmall.Image"), System.Drawing.Image)
        Me.picTriggerEventLogSmall.Location = New System.Drawing.Point(441, 14)
        Me.picTriggerEventLogSmall.Name = "picTriggerEventLogSmall"
        Me.picTriggerEventLogSmall.Size = New System.Drawing.Size(16, 16)
        Me.picTriggerEventLogSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerEventLogSmall.TabIndex = 302
        Me.picTriggerEventLogSmall.TabStop = False
        Me.picTriggerEventLogSmall.Visible = False
        '
        'picReadRSSSmall
        '
        Me.picReadRSSSmall.BackColor = System.Drawing.Color.Transparent
        Me.picReadRSSSmall.Image = CType(resources.GetObject("picReadRSSSmall.Image"), System.Drawing.Image)
        Me.picReadRSSSmall.Location = New System.Drawing.Point(686, 337)
        Me.picReadRSSSmall.Name = "picReadRSSSmall"
        Me.picReadRSSSmall.Size = New System.Drawing.Size(16, 16)
        Me.picReadRSSSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReadRSSSmall.TabIndex = 301
        Me.picReadRSSSmall.TabStop = False
        Me.picReadRSSSmall.Visible = False
        '
        'picReadRSSLarge
        '
        Me.picReadRSSLarge.BackColor = System.Drawing.Color.Transparent
        Me.picReadRSSLarge.Image = CType(resources.GetObject("picReadRSSLarge.Image"), System.Drawing.Image)
        Me.picReadRSSLarge.Location = New System.Drawing.Point(644, 337)
        Me.picReadRSSLarge.Name = "picReadRSSLarge"
        Me.picReadRSSLarge.Size = New System.Drawing.Size(32, 32)
        Me.picReadRSSLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReadRSSLarge.TabIndex = 300
        Me.picReadRSSLarge.TabStop = False
        '
        'picFTPlistSmall
        '
        Me.picFTPlistSmall.BackColor = System.Drawing.Color.Transparent
        Me.picFTPlistSmall.Image = CType(resources.GetObject("picFTPlistSmall.Image"), System.Drawing.Image)
        Me.picFTPlistSmall.Location = New System.Drawing.Point(618, 337)
        Me.picFTPlistSmall.Name = "picFTPlistSmall"
        Me.picFTPlistSmall.Size = New System.Drawing.Size(16, 16)
        Me.picFTPlistSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFTPlistSmall.TabIndex = 299
        Me.picFTPlistSmall.TabStop = False
        Me.picFTPlistSmall.Visible = False
        '
        'picFTPlistLarge
        '
        Me.picFTPlistLarge.BackColor = System.Drawing.Color.Transparent
        Me.picFTPlistLarge.Image = CType(resources.GetObject("picFTPlistLarge.Image"), System.Drawing.Image)
        Me.picFTPlistLarge.Location = New System.Drawing.Point(574, 337)
        Me.picFTPlistLarge.Name = "picFTPlistLarge"
        Me.picFTPlistLarge.Size = New System.Drawing.Size(32, 32)
        Me.picFTPlistLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFTPlistLarge.TabIndex = 298
        Me.picFTPlistLarge.TabStop = False
        '
        'picrsExport2FileSmall
        '
        Me.picrsExport2FileSmall.BackColor = System.Drawing.Color.Transparent
        Me.picrsExport2FileSmall.Image = CType(resources.GetObject("picrsExport2FileSmall.Image"), System.Drawing.Image)
        Me.picrsExport2FileSmall.Location = New System.Drawing.Point(548, 337)
        Me.picrsExport2FileSmall.Name = "picrsExport2FileSmall"
        Me.picrsExport2FileSmall.Size = New System.Drawing.Size(16, 16)
        Me.picrsExport2FileSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsExport2FileSmall.TabIndex = 297
        Me.picrsExport2FileSmall.TabStop = False
        Me.picrsExport2FileSmall.Visible = False
        '
        'picrsExport2FileLarge
        '
        Me.picrsExport2FileLarge.BackColor = System.Drawing.Color.Transparent
        Me.picrsExport2FileLarge.Image = CType(resources.GetObject("picrsExport2FileLarge.Image"), System.Drawing.Image)
        Me.picrsExport2FileLarge.Location = New System.Drawing.Point(504, 337)
        Me.picrsExport2FileLarge.Name = "picrsExport2FileLarge"
        Me.picrsExport2FileLarge.Size = New System.Drawing.Size(32, 32)
        Me.picrsExport2FileLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsExport2FileLarge.TabIndex = 296
        Me.picrsExport2FileLarge.TabStop = False
        '
        'picrsFunctionSmall
        '
        Me.picrsFunctionSmall.BackColor = System.Drawing.Color.Transparent
        Me.picrsFunctionSmall.Image = CType(resources.GetObject("picrsFunctionSmall.Image"), System.Drawing.Image)
        Me.picrsFunctionSmall.Location = New System.Drawing.Point(478, 335)
        Me.picrsFunctionSmall.Name = "picrsFunctionSmall"
        Me.picrsFunctionSmall.Size = New System.Drawing.Size(16, 16)
        Me.picrsFunctionSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsFunctionSmall.TabIndex = 295
        Me.picrsFunctionSmall.TabStop = False
        Me.picrsFunctionSmall.Visible = False
        '
        'picrsFunctionLarge
        '
        Me.picrsFunctionLarge.BackColor = System.Drawing.Color.Transparent
        Me.picrsFunctionLarge.Image = CType(resources.GetObject("picrsFunctionLarge.Image"), System.Drawing.Image)
        Me.picrsFunctionLarge.Location = New System.Drawing.Point(434, 335)
        Me.picrsFunctionLarge.Name = "picrsFunctionLarge"
        Me.picrsFunctionLarge.Size = New System.Drawing.Size(32, 32)
        Me.picrsFunctionLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsFunctionLarge.TabIndex = 294
        Me.picrsFunctionLarge.TabStop = False
        '
        'picrsFileListSmall
        '
        Me.picrsFileListSmall.BackColor = System.Drawing.Color.Transparent
        Me.picrsFileListSmall.Image = CType(resources.GetObject("picrsFileListSmall.Image"), System.Drawing.Image)
        Me.picrsFileListSmall.Location = New System.Drawing.Point(408, 335)
        Me.picrsFileListSmall.Name = "picrsFileListSmall"
        Me.picrsFileListSmall.Size = New System.Drawing.Size(16, 16)
        Me.picrsFileListSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsFileListSmall.TabIndex = 293
        Me.picrsFileListSmall.TabStop = False
        Me.picrsFileListSmall.Visible = False
        '
        'picrsFileListLarge
        '
        Me.picrsFileListLarge.BackColor = System.Drawing.Color.Transparent
        Me.picrsFileListLarge.Image = CType(resources.GetObject("picrsFileListLarge.Image"), System.Drawing.Image)
        Me.picrsFileListLarge.Location = New System.Drawing.Point(364, 335)
        Me.picrsFileListLarge.Name = "picrsFileListLarge"
        Me.picrsFileListLarge.Size = New System.Drawing.Size(32, 32)
        Me.picrsFileListLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsFileListLarge.TabIndex = 292
        Me.picrsFileListLarge.TabStop = False
        '
        'picrsOutput2LogSmall
        '
        Me.picrsOutput2LogSmall.BackColor = System.Drawing.Color.Transparent
        Me.picrsOutput2LogSmall.Image = CType(resources.GetObject("picrsOutput2LogSmall.Image"), System.Drawing.Image)
        Me.picrsOutput2LogSmall.Location = New System.Drawing.Point(338, 337)
        Me.picrsOutput2LogSmall.Name = "picrsOutput2LogSmall"
        Me.picrsOutput2LogSmall.Size = New System.Drawing.Size(16, 16)
        Me.picrsOutput2LogSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsOutput2LogSmall.TabIndex = 291
        Me.picrsOutput2LogSmall.TabStop = False
        Me.picrsOutput2LogSmall.Visible = False
        '
        'picrsOutput2LogLarge
        '
        Me.picrsOutput2LogLarge.BackColor = System.Drawing.Color.Transparent
        Me.picrsOutput2LogLarge.Image = CType(resources.GetObject("picrsOutput2LogLarge.Image"), System.Drawing.Image)
        Me.picrsOutput2LogLarge.Location = New System.Drawing.Point(294, 337)
        Me.picrsOutput2LogLarge.Name = "picrsOutput2LogLarge"
        Me.picrsOutput2LogLarge.Size = New System.Drawing.Size(32, 32)
        Me.picrsOutput2LogLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsOutput2LogLarge.TabIndex = 290
        Me.picrsOutput2LogLarge.TabStop = False
        '
        'picRunStoredProcedureSmall
        '
        Me.picRunStoredProcedureSmall.BackColor = System.Drawing.Color.Transparent
        Me.picRunStoredProcedureSmall.Image = CType(resources.GetObject("picRunStoredProcedureSmall.Image"), System.Drawing.Image)
        Me.picRunStoredProcedureSmall.Location = New System.Drawing.Point(266, 337)
        Me.picRunStoredProcedureSmall.Name = "picRunStoredProcedureSmall"
        Me.picRunStoredProcedureSmall.Size = New System.Drawing.Size(16, 16)
        Me.picRunStoredProcedureSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRunStoredProcedureSmall.TabIndex = 289
        Me.picRunStoredProcedureSmall.TabStop = False
        Me.picRunStoredProcedureSmall.Visible = False
        '
        'picRunStoredProcedureLarge
        '
        Me.picRunStoredProcedureLarge.BackColor = System.Drawing.Color.Transparent
        Me.picRunStoredProcedureLarge.Image = CType(resources.GetObject("picRunStoredProcedureLarge.Image"), System.Drawing.Image)
        Me.picRunStoredProcedureLarge.Location = New System.Drawing.Point(224, 337)
        Me.picRunStoredProcedureLarge.Name = "picRunStoredProcedureLarge"
        Me.picRunStoredProcedureLarge.Size = New System.Drawing.Size(32, 32)
        Me.picRunStoredProcedureLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRunStoredProcedureLarge.TabIndex = 288
        Me.picRunStoredProcedureLarge.TabStop = False
        '
        'picReadEventLogSmall
        '
        Me.picReadEventLogSmall.BackColor = System.Drawing.Color.Transparent
        Me.picReadEventLogSmall.Image = CType(resources.GetObject("picReadEventLogSmall.Image"), System.Drawing.Image)
        Me.picReadEventLogSmall.Location = New System.Drawing.Point(198, 337)
        Me.picReadEventLogSmall.Name = "picReadEventLogSmall"
        Me.picReadEventLogSmall.Size = New System.Drawing.Size(16, 16)
        Me.picReadEventLogSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReadEventLogSmall.TabIndex = 287
        Me.picReadEventLogSmall.TabStop = False
        Me.picReadEventLogSmall.Visible = False
        '
        'picReadEventLogLarge
        '
        Me.picReadEventLogLarge.BackColor = System.Drawing.Color.Transparent
        Me.picReadEventLogLarge.Image = CType(resources.GetObject("picReadEventLogLarge.Image"), System.Drawing.Image)
        Me.picReadEventLogLarge.Location = New System.Drawing.Point(154, 337)
        Me.picReadEventLogLarge.Name = "picReadEventLogLarge"
        Me.picReadEventLogLarge.Size = New System.Drawing.Size(32, 32)
        Me.picReadEventLogLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReadEventLogLarge.TabIndex = 286
        Me.picReadEventLogLarge.TabStop = False
        '
        'picADinfoSmall
        '
        Me.picADinfoSmall.BackColor = System.Drawing.Color.Transparent
        Me.picADinfoSmall.Image = CType(resources.GetObject("picADinfoSmall.Image"), System.Drawing.Image)
        Me.picADinfoSmall.Location = New System.Drawing.Point(128, 337)
        Me.picADinfoSmall.Name = "picADinfoSmall"
        Me.picADinfoSmall.Size = New System.Drawing.Size(16, 16)
        Me.picADinfoSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picADinfoSmall.TabIndex = 285
        Me.picADinfoSmall.TabStop = False
        Me.picADinfoSmall.Visible = False
        '
        'picADinfoLarge
        '
        Me.picADinfoLarge.BackColor = System.Drawing.Color.Transparent
        Me.picADinfoLarge.Image = CType(resources.GetObject("picADinfoLarge.Image"), System.Drawing.Image)
        Me.picADinfoLarge.Location = New System.Drawing.Point(84, 337)
        Me.picADinfoLarge.Name = "picADinfoLarge"
        Me.picADinfoLarge.Size = New System.Drawing.Size(32, 32)
        Me.picADinfoLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picADinfoLarge.TabIndex = 284
        Me.picADinfoLarge.TabStop = False
        '
        'picXMLimportSmall
        '
        Me.picXMLimportSmall.BackColor = System.Drawing.Color.Transparent
        Me.picXMLimportSmall.Image = CType(resources.GetObject("picXMLimportSmall.Image"), System.Drawing.Image)
        Me.picXMLimportSmall.Location = New System.Drawing.Point(58, 337)
        Me.picXMLimportSmall.Name = "picXMLimportSmall"
        Me.picXMLimportSmall.Size = New System.Drawing.Size(16, 16)
        Me.picXMLimportSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLimportSmall.TabIndex = 283
        Me.picXMLimportSmall.TabStop = False
        Me.picXMLimportSmall.Visible = False
        '
        'picXMLimportLarge
        '
        Me.picXMLimportLarge.BackColor = System.Drawing.Color.Transparent
        Me.picXMLimportLarge.Image = CType(resources.GetObject("picXMLimportLarge.Image"), System.Drawing.Image)
        Me.picXMLimportLarge.Location = New System.Drawing.Point(14, 337)
        Me.picXMLimportLarge.Name = "picXMLimportLarge"
        Me.picXMLimportLarge.Size = New System.Drawing.Size(32, 32)
        Me.picXMLimportLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picXMLimportLarge.TabIndex = 282
        Me.picXMLimportLarge.TabStop = False
        '
        'picRollbackTransactionSmall
        '
        Me.picRollbackTransactionSmall.BackColor = System.Drawing.Color.Transparent
        Me.picRollbackTransactionSmall.Image = CType(resources.GetObject("picRollbackTransactionSmall.Image"), System.Drawing.Image)
        Me.picRollbackTransactionSmall.Location = New System.Drawing.Point(688, 293)
        Me.picRollbackTransactionSmall.Name = "picRollbackTransactionSmall"
        Me.picRollbackTransactionSmall.Size = New System.Drawing.Size(16, 16)
        Me.picRollbackTransactionSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRollbackTransactionSmall.TabIndex = 281
        Me.picRollbackTransactionSmall.TabStop = False
        Me.picRollbackTransactionSmall.Visible = False
        '
        'picRollbackTransactionLarge
        '
        Me.picRollbackTransactionLarge.BackColor = System.Drawing.Color.Transparent
        Me.picRollbackTransactionLarge.Image = CType(resources.GetObject("picRollbackTransactionLarge.Image"), System.Drawing.Image)
        Me.picRollbackTransactionLarge.Location = New System.Drawing.Point(644, 293)
        Me.picRollbackTransactionLarge.Name = "picRollbackTransactionLarge"
        Me.picRollbackTransactionLarge.Size = New System.Drawing.Size(32, 32)
        Me.picRollbackTransactionLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRollbackTransactionLarge.TabIndex = 280
        Me.picRollbackTransactionLarge.TabStop = False
        '
        'picCommitTransactionSmall
        '
        Me.picCommitTransactionSmall.BackColor = System.Drawing.Color.Transparent
        Me.picCommitTransactionSmall.Image = CType(resources.GetObject("picCommitTransactionSmall.Image"), System.Drawing.Image)
        Me.picCommitTransactionSmall.Location = New System.Drawing.Point(618, 293)
        Me.picCommitTransactionSmall.Name = "picCommitTransactionSmall"
        Me.picCommitTransactionSmall.Size = New System.Drawing.Size(16, 16)
        Me.picCommitTransactionSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCommitTransactionSmall.TabIndex = 279
        Me.picCommitTransactionSmall.TabStop = False
        Me.picCommitTransactionSmall.Visible = False
        '
        'picCommitTransactionLarge
        '
        Me.picCommitTransactionLarge.BackColor = System.Drawing.Color.Transparent
        Me.picCommitTransactionLarge.Image = CType(resources.GetObject("picCommitTransactionLarge.Image"), System.Drawing.Image)
        Me.picCommitTransactionLarge.Location = New System.Drawing.Point(574, 293)
        Me.picCommitTransactionLarge.Name = "picCommitTransactionLarge"
        Me.picCommitTransactionLarge.Size = New System.Drawing.Size(32, 32)
        Me.picCommitTransactionLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCommitTransactionLarge.TabIndex = 278
        Me.picCommitTransactionLarge.TabStop = False
        '
        'picBeginTransactionSmall
        '
        Me.picBeginTransactionSmall.BackColor = System.Drawing.Color.Transparent
        Me.picBeginTransactionSmall.Image = CType(resources.GetObject("picBeginTransactionSmall.Image"), System.Drawing.Image)
        Me.picBeginTransactionSmall.Location = New System.Drawing.Point(548, 293)
        Me.picBeginTransactionSmall.Name = "picBeginTransactionSmall"
        Me.picBeginTransactionSmall.Size = New System.Drawing.Size(16, 16)
        Me.picBeginTransactionSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBeginTransactionSmall.TabIndex = 277
        Me.picBeginTransactionSmall.TabStop = False
        Me.picBeginTransactionSmall.Visible = False
        '
        'picBeginTransactionLarge
        '
        Me.picBeginTransactionLarge.BackColor = System.Drawing.Color.Transparent
        Me.picBeginTransactionLarge.Image = CType(resources.GetObject("picBeginTransactionLarge.Image"), System.Drawing.Image)
        Me.picBeginTransactionLarge.Location = New System.Drawing.Point(504, 293)
        Me.picBeginTransactionLarge.Name = "picBeginTransactionLarge"
        Me.picBeginTransactionLarge.Size = New System.Drawing.Size(32, 32)
        Me.picBeginTransactionLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBeginTransactionLarge.TabIndex = 276
        Me.picBeginTransactionLarge.TabStop = False
        '
        'picOutput2FileSmall
        '
        Me.picOutput2FileSmall.BackColor = System.Drawing.Color.Transparent
        Me.picOutput2FileSmall.Image = CType(resources.GetObject("picOutput2FileSmall.Image"), System.Drawing.Image)
        Me.picOutput2FileSmall.Location = New System.Drawing.Point(478, 293)
        Me.picOutput2FileSmall.Name = "picOutput2FileSmall"
        Me.picOutput2FileSmall.Size = New System.Drawing.Size(16, 16)
        Me.picOutput2FileSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutput2FileSmall.TabIndex = 275
        Me.picOutput2FileSmall.TabStop = False
        Me.picOutput2FileSmall.Visible = False
        '
        'picOutput2FileLarge
        '
        Me.picOutput2FileLarge.BackColor = System.Drawing.Color.Transparent
        Me.picOutput2FileLarge.Image = CType(resources.GetObject("picOutput2FileLarge.Image"), System.Drawing.Image)
        Me.picOutput2FileLarge.Location = New System.Drawing.Point(434, 293)
        Me.picOutput2FileLarge.Name = "picOutput2FileLarge"
        Me.picOutput2FileLarge.Size = New System.Drawing.Size(32, 32)
        Me.picOutput2FileLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutput2FileLarge.TabIndex = 274
        Me.picOutput2FileLarge.TabStop = False
        '
        'picOutput2DatabaseSmall
        '
        Me.picOutput2DatabaseSmall.BackColor = System.Drawing.Color.Transparent
        Me.picOutput2DatabaseSmall.Image = CType(resources.GetObject("picOutput2DatabaseSmall.Image"), System.Drawing.Image)
        Me.picOutput2DatabaseSmall.Location = New System.Drawing.Point(408, 292)
        Me.picOutput2DatabaseSmall.Name = "picOutput2DatabaseSmall"
        Me.picOutput2DatabaseSmall.Size = New System.Drawing.Size(16, 16)
        Me.picOutput2DatabaseSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutput2DatabaseSmall.TabIndex = 273
        Me.picOutput2DatabaseSmall.TabStop = False
        Me.picOutput2DatabaseSmall.Visible = False
        '
        'picOutput2DatabaseLarge
        '
        Me.picOutput2DatabaseLarge.BackColor = System.Drawing.Color.Transparent
        Me.picOutput2DatabaseLarge.Image = CType(resources.GetObject("picOutput2DatabaseLarge.Image"), System.Drawing.Image)
        Me.picOutput2DatabaseLarge.Location = New System.Drawing.Point(364, 292)
        Me.picOutput2DatabaseLarge.Name = "picOutput2DatabaseLarge"
        Me.picOutput2DatabaseLarge.Size = New System.Drawing.Size(32, 32)
        Me.picOutput2DatabaseLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutput2DatabaseLarge.TabIndex = 272
        Me.picOutput2DatabaseLarge.TabStop = False
        '
        'picrsMoveNextSmall
        '
        Me.picrsMoveNextSmall.BackColor = System.Drawing.Color.Transparent
        Me.picrsMoveNextSmall.Image = CType(resources.GetObject("picrsMoveNextSmall.Image"), System.Drawing.Image)
        Me.picrsMoveNextSmall.Location = New System.Drawing.Point(338, 293)
        Me.picrsMoveNextSmall.Name = "picrsMoveNextSmall"
        Me.picrsMoveNextSmall.Size = New System.Drawing.Size(16, 16)
        Me.picrsMoveNextSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsMoveNextSmall.TabIndex = 271
        Me.picrsMoveNextSmall.TabStop = False
        Me.picrsMoveNextSmall.Visible = False
        '
        'picrsMoveNextLarge
        '
        Me.picrsMoveNextLarge.BackColor = System.Drawing.Color.Transparent
        Me.picrsMoveNextLarge.Image = CType(resources.GetObject("picrsMoveNextLarge.Image"), System.Drawing.Image)
        Me.picrsMoveNextLarge.Location = New System.Drawing.Point(294, 293)
        Me.picrsMoveNextLarge.Name = "picrsMoveNextLarge"
        Me.picrsMoveNextLarge.Size = New System.Drawing.Size(32, 32)
        Me.picrsMoveNextLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsMoveNextLarge.TabIndex = 270
        Me.picrsMoveNextLarge.TabStop = False
        '
        'picrsMoveFirstSmall
        '
        Me.picrsMoveFirstSmall.BackColor = System.Drawing.Color.Transparent
        Me.picrsMoveFirstSmall.Image = CType(resources.GetObject("picrsMoveFirstSmall.Image"), System.Drawing.Image)
        Me.picrsMoveFirstSmall.Location = New System.Drawing.Point(268, 293)
        Me.picrsMoveFirstSmall.Name = "picrsMoveFirstSmall"
        Me.picrsMoveFirstSmall.Size = New System.Drawing.Size(16, 16)
        Me.picrsMoveFirstSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsMoveFirstSmall.TabIndex = 269
        Me.picrsMoveFirstSmall.TabStop = False
        Me.picrsMoveFirstSmall.Visible = False
        '
        'picrsMoveFirstLarge
        '
        Me.picrsMoveFirstLarge.BackColor = System.Drawing.Color.Transparent
        Me.picrsMoveFirstLarge.Image = CType(resources.GetObject("picrsMoveFirstLarge.Image"), System.Drawing.Image)
        Me.picrsMoveFirstLarge.Location = New System.Drawing.Point(224, 293)
        Me.picrsMoveFirstLarge.Name = "picrsMoveFirstLarge"
        Me.picrsMoveFirstLarge.Size = New System.Drawing.Size(32, 32)
        Me.picrsMoveFirstLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picrsMoveFirstLarge.TabIndex = 268
        Me.picrsMoveFirstLarge.TabStop = False
        '
        'picCloseHandleSmall
        '
        Me.picCloseHandleSmall.BackColor = System.Drawing.Color.Transparent
        Me.picCloseHandleSmall.Image = CType(resources.GetObject("picCloseHandleSmall.Image"), System.Drawing.Image)
        Me.picCloseHandleSmall.Location = New System.Drawing.Point(198, 293)
        Me.picCloseHandleSmall.Name = "picCloseHandleSmall"
        Me.picCloseHandleSmall.Size = New System.Drawing.Size(16, 16)
        Me.picCloseHandleSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCloseHandleSmall.TabIndex = 267
        Me.picCloseHandleSmall.TabStop = False
        Me.picCloseHandleSmall.Visible = False
        '
        'picCloseHandleLarge
        '
        Me.picCloseHandleLarge.BackColor = System.Drawing.Color.Transparent
        Me.picCloseHandleLarge.Image = CType(resources.GetObject("picCloseHandleLarge.Image"), System.Drawing.Image)
        Me.picCloseHandleLarge.Location = New System.Drawing.Point(154, 293)
        Me.picCloseHandleLarge.Name = "picCloseHandleLarge"
        Me.picCloseHandleLarge.Size = New System.Drawing.Size(32, 32)
        Me.picCloseHandleLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCloseHandleLarge.TabIndex = 266
        Me.picCloseHandleLarge.TabStop = False
        '
        'picExcel2DBSmall
        '
        Me.picExcel2DBSmall.BackColor = System.Drawing.Color.Transparent
        Me.picExcel2DBSmall.Image = CType(resources.GetObject("picExcel2DBSmall.Image"), System.Drawing.Image)
        Me.picExcel2DBSmall.Location = New System.Drawing.Point(128, 289)
        Me.picExcel2DBSmall.Name = "picExcel2DBSmall"
        Me.picExcel2DBSmall.Size = New System.Drawing.Size(16, 16)
        Me.picExcel2DBSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExcel2DBSmall.TabIndex = 265
        Me.picExcel2DBSmall.TabStop = False
        Me.picExcel2DBSmall.Visible = False
        '
        'picExcel2DBLarge
        '
        Me.picExcel2DBLarge.BackColor = System.Drawing.Color.Transparent
        Me.picExcel2DBLarge.Image = CType(resources.GetObject("picExcel2DBLarge.Image"), System.Drawing.Image)
        Me.picExcel2DBLarge.Location = New System.Drawing.Point(84, 293)
        Me.picExcel2DBLarge.Name = "picExcel2DBLarge"
        Me.picExcel2DBLarge.Size = New System.Drawing.Size(32, 32)
        Me.picExcel2DBLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExcel2DBLarge.TabIndex = 264
        Me.picExcel2DBLarge.TabStop = False
        '
        'picQueryDatabaseSmall
        '
        Me.picQueryDatabaseSmall.BackColor = System.Drawing.Color.Transparent
        Me.picQueryDatabaseSmall.Image = CType(resources.GetObject("picQueryDatabaseSmall.Image"), System.Drawing.Image)
        Me.picQueryDatabaseSmall.Location = New System.Drawing.Point(58, 293)
        Me.picQueryDatabaseSmall.Name = "picQueryDatabaseSmall"
        Me.picQueryDatabaseSmall.Size = New System.Drawing.Size(16, 16)
        Me.picQueryDatabaseSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQueryDatabaseSmall.TabIndex = 263
        Me.picQueryDatabaseSmall.TabStop = False
        Me.picQueryDatabaseSmall.Visible = False
        '
        'picQueryDatabaseLarge
        '
        Me.picQueryDatabaseLarge.BackColor = System.Drawing.Color.Transparent
        Me.picQueryDatabaseLarge.Image = CType(resources.GetObject("picQueryDatabaseLarge.Image"), System.Drawing.Image)
        Me.picQueryDatabaseLarge.Location = New System.Drawing.Point(14, 293)
        Me.picQueryDatabaseLarge.Name = "picQueryDatabaseLarge"
        Me.picQueryDatabaseLarge.Size = New System.Drawing.Size(32, 32)
        Me.picQueryDatabaseLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQueryDatabaseLarge.TabIndex = 262
        Me.picQueryDatabaseLarge.TabStop = False
        '
        'picOpenDatabaseSmall
        '
        Me.picOpenDatabaseSmall.BackColor = System.Drawing.Color.Transparent
        Me.picOpenDatabaseSmall.Image = CType(resources.GetObject("picOpenDatabaseSmall.Image"), System.Drawing.Image)
        Me.picOpenDatabaseSmall.Location = New System.Drawing.Point(688, 249)
        Me.picOpenDatabaseSmall.Name = "picOpenDatabaseSmall"
        Me.picOpenDatabaseSmall.Size = New System.Drawing.Size(16, 16)
        Me.picOpenDatabaseSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOpenDatabaseSmall.TabIndex = 261
        Me.picOpenDatabaseSmall.TabStop = False
        Me.picOpenDatabaseSmall.Visible = False
        '
        'picOpenDatabaseLarge
        '
        Me.picOpenDatabaseLarge.BackColor = System.Drawing.Color.Transparent
        Me.picOpenDatabaseLarge.Image = CType(resources.GetObject("picOpenDatabaseLarge.Image"), System.Drawing.Image)
        Me.picOpenDatabaseLarge.Location = New System.Drawing.Point(644, 249)
        Me.picOpenDatabaseLarge.Name = "picOpenDatabaseLarge"
        Me.picOpenDatabaseLarge.Size = New System.Drawing.Size(32, 32)
        Me.picOpenDatabaseLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOpenDatabaseLarge.TabIndex = 260
        Me.picOpenDatabaseLarge.TabStop = False
        '
        'picTrackingUpdateJobSmall
        '
        Me.picTrackingUpdateJobSmall.BackColor = System.Drawing.Color.Transparent
        Me.picTrackingUpdateJobSmall.Image = CType(resources.GetObject("picTrackingUpdateJobSmall.Image"), System.Drawing.Image)
        Me.picTrackingUpdateJobSmall.Location = New System.Drawing.Point(618, 249)
        Me.picTrackingUpdateJobSmall.Name = "picTrackingUpdateJobSmall"
        Me.picTrackingUpdateJobSmall.Size = New System.Drawing.Size(16, 16)
        Me.picTrackingUpdateJobSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTrackingUpdateJobSmall.TabIndex = 259
        Me.picTrackingUpdateJobSmall.TabStop = False
        Me.picTrackingUpdateJobSmall.Visible = False
        '
        'picTrackingUpdateJobLarge
        '
        Me.picTrackingUpdateJobLarge.BackColor = System.Drawing.Color.Transparent
        Me.picTrackingUpdateJobLarge.Image = CType(resources.GetObject("picTrackingUpdateJobLarge.Image"), System.Drawing.Image)
        Me.picTrackingUpdateJobLarge.Location = New System.Drawing.Point(574, 249)
        Me.picTrackingUpdateJobLarge.Name = "picTrackingUpdateJobLarge"
        Me.picTrackingUpdateJobLarge.Size = New System.Drawing.Size(32, 32)
        Me.picTrackingUpdateJobLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTrackingUpdateJobLarge.TabIndex = 258
        Me.picTrackingUpdateJobLarge.TabStop = False
        '
        'picTrackingDeleteFlowSmall
        '
        Me.picTrackingDeleteFlowSmall.BackColor = System.Drawing.Color.Transparent
        Me.picTrackingDeleteFlowSmall.Image = CType(resources.GetObject("picTrackingDeleteFlowSmall.Image"), System.Drawing.Image)
        Me.picTrackingDeleteFlowSmall.Location = New System.Drawing.Point(548, 249)
        Me.picTrackingDeleteFlowSmall.Name = "picTrackingDeleteFlowSmall"
        Me.picTrackingDeleteFlowSmall.Size = New System.Drawing.Size(16, 16)
        Me.picTrackingDeleteFlowSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTrackingDeleteFlowSmall.TabIndex = 257
        Me.picTrackingDeleteFlowSmall.TabStop = False
        Me.picTrackingDeleteFlowSmall.Visible = False
        '
        'picTrackingDeleteFlowLarge
        '
        Me.picTrackingDeleteFlowLarge.BackColor = System.Drawing.Color.Transparent
        Me.picTrackingDeleteFlowLarge.Image = CType(resources.GetObject("picTrackingDeleteFlowLarge.Image"), System.Drawing.Image)
        Me.picTrackingDeleteFlowLarge.Location = New System.Drawing.Point(504, 249)
        Me.picTrackingDeleteFlowLarge.Name = "picTrackingDeleteFlowLarge"
        Me.picTrackingDeleteFlowLarge.Size = New System.Drawing.Size(32, 32)
        Me.picTrackingDeleteFlowLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTrackingDeleteFlowLarge.TabIndex = 256
        Me.picTrackingDeleteFlowLarge.TabStop = False
        '
        'picTrackingAddFlowSmall
        '
        Me.picTrackingAddFlowSmall.BackColor = System.Drawing.Color.Transparent
        Me.picTrackingAddFlowSmall.Image = CType(resources.GetObject("picTrackingAddFlowSmall.Image"), System.Drawing.Image)
        Me.picTrackingAddFlowSmall.Location = New System.Drawing.Point(478, 249)
        Me.picTrackingAddFlowSmall.Name = "picTrackingAddFlowSmall"
        Me.picTrackingAddFlowSmall.Size = New System.Drawing.Size(16, 16)
        Me.picTrackingAddFlowSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTrackingAddFlowSmall.TabIndex = 185
        Me.picTrackingAddFlowSmall.TabStop = False
        Me.picTrackingAddFlowSmall.Visible = False
        '
        'picTrackingAddFlowLarge
        '
        Me.picTrackingAddFlowLarge.BackColor = System.Drawing.Color.Transparent
        Me.picTrackingAddFlowLarge.Image = CType(resources.GetObject("picTrackingAddFlowLarge.Image"), System.Drawing.Image)
        Me.picTrackingAddFlowLarge.Location = New System.Drawing.Point(434, 249)
        Me.picTrackingAddFlowLarge.Name = "picTrackingAddFlowLarge"
        Me.picTrackingAddFlowLarge.Size = New System.Drawing.Size(32, 32)
        Me.picTrackingAddFlowLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTrackingAddFlowLarge.TabIndex = 184
        Me.picTrackingAddFlowLarge.TabStop = False
        '
        'picIconTrackingSmall
        '
        Me.picIconTrackingSmall.BackColor = System.Drawing.Color.Transparent
        Me.picIconTrackingSmall.Image = CType(resources.GetObject("picIconTrackingSmall.Image"), System.Drawing.Image)
        Me.picIconTrackingSmall.Location = New System.Drawing.Point(408, 248)
        Me.picIconTrackingSmall.Name = "picIconTrackingSmall"
        Me.picIconTrackingSmall.Size = New System.Drawing.Size(16, 16)
        Me.picIconTrackingSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconTrackingSmall.TabIndex = 183
        Me.picIconTrackingSmall.TabStop = False
        Me.picIconTrackingSmall.Visible = False
        '
        'picIconTrackingLarge
        '
        Me.picIconTrackingLarge.BackColor = System.Drawing.Color.Transparent
        Me.picIconTrackingLarge.Image = CType(resources.GetObject("picIconTrackingLarge.Image"), System.Drawing.Image)
        Me.picIconTrackingLarge.Location = New System.Drawing.Point(364, 248)
        Me.picIconTrackingLarge.Name = "picIconTrackingLarge"
        Me.picIconTrackingLarge.Size = New System.Drawing.Size(32, 32)
        Me.picIconTrackingLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconTrackingLarge.TabIndex = 182
        Me.picIconTrackingLarge.TabStop = False
        '
        'picJobTicketSmall
        '
        Me.picJobTicketSmall.BackColor = System.Drawing.Color.Transparent
        Me.picJobTicketSmall.Image = CType(resources.GetObject("picJobTicketSmall.Image"), System.Drawing.Image)
        Me.picJobTicketSmall.Location = New System.Drawing.Point(338, 248)
        Me.picJobTicketSmall.Name = "picJobTicketSmall"
        Me.picJobTicketSmall.Size = New System.Drawing.Size(16, 16)
        Me.picJobTicketSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picJobTicketSmall.TabIndex = 162
        Me.picJobTicketSmall.TabStop = False
        Me.picJobTicketSmall.Visible = False
        '
        'picJobTicketLarge
        '
        Me.picJobTicketLarge.BackColor = System.Drawing.Color.Transparent
        Me.picJobTicketLarge.Image = CType(resources.GetObject("picJobTicketLarge.Image"), System.Drawing.Image)
        Me.picJobTicketLarge.Location = New System.Drawing.Point(294, 248)
        Me.picJobTicketLarge.Name = "picJobTicketLarge"
        Me.picJobTicketLarge.Size = New System.Drawing.Size(32, 32)
        Me.picJobTicketLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picJobTicketLarge.TabIndex = 161
        Me.picJobTicketLarge.TabStop = False
        '
        'picSetWorkflowSmall
        '
        Me.picSetWorkflowSmall.BackColor = System.Drawing.Color.Transparent
        Me.picSetWorkflowSmall.Image = CType(resources.GetObject("picSetWorkflowSmall.Image"), System.Drawing.Image)
        Me.picSetWorkflowSmall.Location = New System.Drawing.Point(268, 248)
        Me.picSetWorkflowSmall.Name = "picSetWorkflowSmall"
        Me.picSetWorkflowSmall.Size = New System.Drawing.Size(16, 16)
        Me.picSetWorkflowSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSetWorkflowSmall.TabIndex = 160
        Me.picSetWorkflowSmall.TabStop = False
        Me.picSetWorkflowSmall.Visible = False
        '
        'picSetWorkflowLarge
        '
        Me.picSetWorkflowLarge.BackColor = System.Drawing.Color.Transparent
        Me.picSetWorkflowLarge.Image = CType(resources.GetObject("picSetWorkflowLarge.Image"), System.Drawing.Image)
        Me.picSetWorkflowLarge.Location = New System.Drawing.Point(224, 248)
        Me.picSetWorkflowLarge.Name = "picSetWorkflowLarge"
        Me.picSetWorkflowLarge.Size = New System.Drawing.Size(32, 32)
        Me.picSetWorkflowLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSetWorkflowLarge.TabIndex = 159
        Me.picSetWorkflowLarge.TabStop = False
        '
        'picForEachSmall
        '
        Me.picForEachSmall.BackColor = System.Drawing.Color.Transparent
        Me.picForEachSmall.Image = CType(resources.GetObject("picForEachSmall.Image"), System.Drawing.Image)
        Me.picForEachSmall.Location = New System.Drawing.Point(198, 248)
        Me.picForEachSmall.Name = "picForEachSmall"
        Me.picForEachSmall.Size = New System.Drawing.Size(16, 16)
        Me.picForEachSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picForEachSmall.TabIndex = 158
        Me.picForEachSmall.TabStop = False
        Me.picForEachSmall.Visible = False
        '
        'picForEachLarge
        '
        Me.picForEachLarge.BackColor = System.Drawing.Color.Transparent
        Me.picForEachLarge.Image = CType(resources.GetObject("picForEachLarge.Image"), System.Drawing.Image)
        Me.picForEachLarge.Location = New System.Drawing.Point(154, 248)
        Me.picForEachLarge.Name = "picForEachLarge"
        Me.picForEachLarge.Size = New System.Drawing.Size(32, 32)
        Me.picForEachLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picForEachLarge.TabIndex = 157
        Me.picForEachLarge.TabStop = False
        '
        'picSelectCaseSmall
        '
        Me.picSelectCaseSmall.BackColor = System.Drawing.Color.Transparent
        Me.picSelectCaseSmall.Image = CType(resources.GetObject("picSelectCaseSmall.Image"), System.Drawing.Image)
        Me.picSelectCaseSmall.Location = New System.Drawing.Point(128, 248)
        Me.picSelectCaseSmall.Name = "picSelectCaseSmall"
        Me.picSelectCaseSmall.Size = New System.Drawing.Size(16, 16)
        Me.picSelectCaseSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSelectCaseSmall.TabIndex = 156
        Me.picSelectCaseSmall.TabStop = False
        Me.picSelectCaseSmall.Visible = False
        '
        'picSelectCaseLarge
        '
        Me.picSelectCaseLarge.BackColor = System.Drawing.Color.Transparent
        Me.picSelectCaseLarge.Image = CType(resources.GetObject("picSelectCaseLarge.Image"), System.Drawing.Image)
        Me.picSelectCaseLarge.Location = New System.Drawing.Point(84, 249)
        Me.picSelectCaseLarge.Name = "picSelectCaseLarge"
        Me.picSelectCaseLarge.Size = New System.Drawing.Size(32, 32)
        Me.picSelectCaseLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSelectCaseLarge.TabIndex = 155
        Me.picSelectCaseLarge.TabStop = False
        '
        'picRestartDaemonSmall
        '
        Me.picRestartDaemonSmall.BackColor = System.Drawing.Color.Transparent
        Me.picRestartDaemonSmall.Image = CType(resources.GetObject("picRestartDaemonSmall.Image"), System.Drawing.Image)
        Me.picRestartDaemonSmall.Location = New System.Drawing.Point(58, 249)
        Me.picRestartDaemonSmall.Name = "picRestartDaemonSmall"
        Me.picRestartDaemonSmall.Size = New System.Drawing.Size(16, 16)
        Me.picRestartDaemonSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRestartDaemonSmall.TabIndex = 154
        Me.picRestartDaemonSmall.TabStop = False
        Me.picRestartDaemonSmall.Visible = False
        '
        'picRestartDaemonLarge
        '
        Me.picRestartDaemonLarge.BackColor = System.Drawing.Color.Transparent
        Me.picRestartDaemonLarge.Image = CType(resources.GetObject("picRestartDaemonLarge.Image"), System.Drawing.Image)
        Me.picRestartDaemonLarge.Location = New System.Drawing.Point(14, 249)
        Me.picRestartDaemonLarge.Name = "picRestartDaemonLarge"
        Me.picRestartDaemonLarge.Size = New System.Drawing.Size(32, 32)
        Me.picRestartDaemonLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRestartDaemonLarge.TabIndex = 153
        Me.picRestartDaemonLarge.TabStop = False
        '
        'picReScheduleSmall
        '
        Me.picReScheduleSmall.BackColor = System.Drawing.Color.Transparent
        Me.picReScheduleSmall.Image = CType(resources.GetObject("picReScheduleSmall.Image"), System.Drawing.Image)
        Me.picReScheduleSmall.Location = New System.Drawing.Point(688, 206)
        Me.picReScheduleSmall.Name = "picReScheduleSmall"
        Me.picReScheduleSmall.Size = New System.Drawing.Size(16, 16)
        Me.picReScheduleSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReScheduleSmall.TabIndex = 152
        Me.picReScheduleSmall.TabStop = False
        Me.picReScheduleSmall.Visible = False
        '
        'picReScheduleLarge
        '
        Me.picReScheduleLarge.BackColor = System.Drawing.Color.Transparent
        Me.picReScheduleLarge.Image = CType(resources.GetObject("picReScheduleLarge.Image"), System.Drawing.Image)
        Me.picReScheduleLarge.Location = New System.Drawing.Point(644, 205)
        Me.picReScheduleLarge.Name = "picReScheduleLarge"
        Me.picReScheduleLarge.Size = New System.Drawing.Size(32, 32)
        Me.picReScheduleLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReScheduleLarge.TabIndex = 151
        Me.picReScheduleLarge.TabStop = False
        '
        'picErrorActionSmall
        '
        Me.picErrorActionSmall.BackColor = System.Drawing.Color.Transparent
        Me.picErrorActionSmall.Image = CType(resources.GetObject("picErrorActionSmall.Image"), System.Drawing.Image)
        Me.picErrorActionSmall.Location = New System.Drawing.Point(618, 205)
        Me.picErrorActionSmall.Name = "picErrorActionSmall"
        Me.picErrorActionSmall.Size = New System.Drawing.Size(16, 16)
        Me.picErrorActionSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picErrorActionSmall.TabIndex = 150
        Me.picErrorActionSmall.TabStop = False
        Me.picErrorActionSmall.Visible = False
        '
        'picErrorActionLarge
        '
        Me.picErrorActionLarge.BackColor = System.Drawing.Color.Transparent
        Me.picErrorActionLarge.Image = CType(resources.GetObject("picErrorActionLarge.Image"), System.Drawing.Image)
        Me.picErrorActionLarge.Location = New System.Drawing.Point(574, 205)
        Me.picErrorActionLarge.Name = "picErrorActionLarge"
        Me.picErrorActionLarge.Size = New System.Drawing.Size(32, 32)
        Me.picErrorActionLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picErrorActionLarge.TabIndex = 149
        Me.picErrorActionLarge.TabStop = False
        '
        'picOnConditionSmall
        '
        Me.picOnConditionSmall.BackColor = System.Drawing.Color.Transparent
        Me.picOnConditionSmall.Image = CType(resources.GetObject("picOnConditionSmall.Image"), System.Drawing.Image)
        Me.picOnConditionSmall.Location = New System.Drawing.Point(548, 204)
        Me.picOnConditionSmall.Name = "picOnConditionSmall"
        Me.picOnConditionSmall.Size = New System.Drawing.Size(16, 16)
        Me.picOnConditionSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOnConditionSmall.TabIndex = 148
        Me.picOnConditionSmall.TabStop = False
        Me.picOnConditionSmall.Visible = False
        '
        'picOnConditionLarge
        '
        Me.picOnConditionLarge.BackColor = System.Drawing.Color.Transparent
        Me.picOnConditionLarge.Image = CType(resources.GetObject("picOnConditionLarge.Image"), System.Drawing.Image)
        Me.picOnConditionLarge.Location = New System.Drawing.Point(504, 205)
        Me.picOnConditionLarge.Name = "picOnConditionLarge"
        Me.picOnConditionLarge.Size = New System.Drawing.Size(32, 32)
        Me.picOnConditionLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOnConditionLarge.TabIndex = 147
        Me.picOnConditionLarge.TabStop = False
        '
        'picLogControlSmall
        '
        Me.picLogControlSmall.BackColor = System.Drawing.Color.Transparent
        Me.picLogControlSmall.Image = CType(resources.GetObject("picLogControlSmall.Image"), System.Drawing.Image)
        Me.picLogControlSmall.Location = New System.Drawing.Point(478, 205)
        Me.picLogControlSmall.Name = "picLogControlSmall"
        Me.picLogControlSmall.Size = New System.Drawing.Size(16, 16)
        Me.picLogControlSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogControlSmall.TabIndex = 146
        Me.picLogControlSmall.TabStop = False
        Me.picLogControlSmall.Visible = False
        '
        'picLogControlLarge
        '
        Me.picLogControlLarge.BackColor = System.Drawing.Color.Transparent
        Me.picLogControlLarge.Image = CType(resources.GetObject("picLogControlLarge.Image"), System.Drawing.Image)
        Me.picLogControlLarge.Location = New System.Drawing.Point(434, 205)
        Me.picLogControlLarge.Name = "picLogControlLarge"
        Me.picLogControlLarge.Size = New System.Drawing.Size(32, 32)
        Me.picLogControlLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogControlLarge.TabIndex = 145
        Me.picLogControlLarge.TabStop = False
        '
        'picLoadConfigSmall
        '
        Me.picLoadConfigSmall.BackColor = System.Drawing.Color.Transparent
        Me.picLoadConfigSmall.Image = CType(resources.GetObject("picLoadConfigSmall.Image"), System.Drawing.Image)
        Me.picLoadConfigSmall.Location = New System.Drawing.Point(408, 205)
        Me.picLoadConfigSmall.Name = "picLoadConfigSmall"
        Me.picLoadConfigSmall.Size = New System.Drawing.Size(16, 16)
        Me.picLoadConfigSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLoadConfigSmall.TabIndex = 144
        Me.picLoadConfigSmall.TabStop = False
        Me.picLoadConfigSmall.Visible = False
        '
        'picLoadConfigLarge
        '
        Me.picLoadConfigLarge.BackColor = System.Drawing.Color.Transparent
        Me.picLoadConfigLarge.Image = CType(resources.GetObject("picLoadConfigLarge.Image"), System.Drawing.Image)
        Me.picLoadConfigLarge.Location = New System.Drawing.Point(364, 205)
        Me.picLoadConfigLarge.Name = "picLoadConfigLarge"
        Me.picLoadConfigLarge.Size = New System.Drawing.Size(32, 32)
        Me.picLoadConfigLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLoadConfigLarge.TabIndex = 143
        Me.picLoadConfigLarge.TabStop = False
        '
        'picIfThenElseSmall
        '
        Me.picIfThenElseSmall.BackColor = System.Drawing.Color.Transparent
        Me.picIfThenElseSmall.Image = CType(resources.GetObject("picIfThenElseSmall.Image"), System.Drawing.Image)
        Me.picIfThenElseSmall.Location = New System.Drawing.Point(338, 205)
        Me.picIfThenElseSmall.Name = "picIfThenElseSmall"
        Me.picIfThenElseSmall.Size = New System.Drawing.Size(16, 16)
        Me.picIfThenElseSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIfThenElseSmall.TabIndex = 142
        Me.picIfThenElseSmall.TabStop = False
        Me.picIfThenElseSmall.Visible = False
        '
        'picIfThenElseLarge
        '
        Me.picIfThenElseLarge.BackColor = System.Drawing.Color.Transparent
        Me.picIfThenElseLarge.Image = CType(resources.GetObject("picIfThenElseLarge.Image"), System.Drawing.Image)
        Me.picIfThenElseLarge.Location = New System.Drawing.Point(294, 205)
        Me.picIfThenElseLarge.Name = "picIfThenElseLarge"
        Me.picIfThenElseLarge.Size = New System.Drawing.Size(32, 32)
        Me.picIfThenElseLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIfThenElseLarge.TabIndex = 141
        Me.picIfThenElseLarge.TabStop = False
        '
        'picForNextSmall
        '
        Me.picForNextSmall.BackColor = System.Drawing.Color.Transparent
        Me.picForNextSmall.Image = CType(resources.GetObject("picForNextSmall.Image"), System.Drawing.Image)
        Me.picForNextSmall.Location = New System.Drawing.Point(268, 205)
        Me.picForNextSmall.Name = "picForNextSmall"
        Me.picForNextSmall.Size = New System.Drawing.Size(16, 16)
        Me.picForNextSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picForNextSmall.TabIndex = 140
        Me.picForNextSmall.TabStop = False
        Me.picForNextSmall.Visible = False
        '
        'picForNextLarge
        '
        Me.picForNextLarge.BackColor = System.Drawing.Color.Transparent
        Me.picForNextLarge.Image = CType(resources.GetObject("picForNextLarge.Image"), System.Drawing.Image)
        Me.picForNextLarge.Location = New System.Drawing.Point(224, 205)
        Me.picForNextLarge.Name = "picForNextLarge"
        Me.picForNextLarge.Size = New System.Drawing.Size(32, 32)
        Me.picForNextLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picForNextLarge.TabIndex = 139
        Me.picForNextLarge.TabStop = False
        '
        'picForkWorkflowSmall
        '
        Me.picForkWorkflowSmall.BackColor = System.Drawing.Color.Transparent
        Me.picForkWorkflowSmall.Image = CType(resources.GetObject("picForkWorkflowSmall.Image"), System.Drawing.Image)
        Me.picForkWorkflowSmall.Location = New System.Drawing.Point(198, 205)
        Me.picForkWorkflowSmall.Name = "picForkWorkflowSmall"
        Me.picForkWorkflowSmall.Size = New System.Drawing.Size(16, 16)
        Me.picForkWorkflowSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picForkWorkflowSmall.TabIndex = 138
        Me.picForkWorkflowSmall.TabStop = False
        Me.picForkWorkflowSmall.Visible = False
        '
        'picForkWorkflowLarge
        '
        Me.picForkWorkflowLarge.BackColor = System.Drawing.Color.Transparent
        Me.picForkWorkflowLarge.Image = CType(resources.GetObject("picForkWorkflowLarge.Image"), System.Drawing.Image)
        Me.picForkWorkflowLarge.Location = New System.Drawing.Point(154, 205)
        Me.picForkWorkflowLarge.Name = "picForkWorkflowLarge"
        Me.picForkWorkflowLarge.Size = New System.Drawing.Size(32, 32)
        Me.picForkWorkflowLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picForkWorkflowLarge.TabIndex = 137
        Me.picForkWorkflowLarge.TabStop = False
        '
        'picDoWhileSmall
        '
        Me.picDoWhileSmall.BackColor = System.Drawing.Color.Transparent
        Me.picDoWhileSmall.Image = CType(resources.GetObject("picDoWhileSmall.Image"), System.Drawing.Image)
        Me.picDoWhileSmall.Location = New System.Drawing.Point(128, 205)
        Me.picDoWhileSmall.Name = "picDoWhileSmall"
        Me.picDoWhileSmall.Size = New System.Drawing.Size(16, 16)
        Me.picDoWhileSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDoWhileSmall.TabIndex = 136
        Me.picDoWhileSmall.TabStop = False
        Me.picDoWhileSmall.Visible = False
        '
        'picDoWhileLarge
        '
        Me.picDoWhileLarge.BackColor = System.Drawing.Color.Transparent
        Me.picDoWhileLarge.Image = CType(resources.GetObject("picDoWhileLarge.Image"), System.Drawing.Image)
        Me.picDoWhileLarge.Location = New System.Drawing.Point(84, 205)
        Me.picDoWhileLarge.Name = "picDoWhileLarge"
        Me.picDoWhileLarge.Size = New System.Drawing.Size(32, 32)
        Me.picDoWhileLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDoWhileLarge.TabIndex = 135
        Me.picDoWhileLarge.TabStop = False
        '
        'picCollectErrorsSmall
        '
        Me.picCollectErrorsSmall.BackColor = System.Drawing.Color.Transparent
        Me.picCollectErrorsSmall.Image = CType(resources.GetObject("picCollectErrorsSmall.Image"), System.Drawing.Image)
        Me.picCollectErrorsSmall.Location = New System.Drawing.Point(58, 205)
        Me.picCollectErrorsSmall.Name = "picCollectErrorsSmall"
        Me.picCollectErrorsSmall.Size = New System.Drawing.Size(16, 16)
        Me.picCollectErrorsSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCollectErrorsSmall.TabIndex = 134
        Me.picCollectErrorsSmall.TabStop = False
        Me.picCollectErrorsSmall.Visible = False
        '
        'picCollectErrorsLarge
        '
        Me.picCollectErrorsLarge.BackColor = System.Drawing.Color.Transparent
        Me.picCollectErrorsLarge.Image = CType(resources.GetObject("picCollectErrorsLarge.Image"), System.Drawing.Image)
        Me.picCollectErrorsLarge.Location = New System.Drawing.Point(14, 205)
        Me.picCollectErrorsLarge.Name = "picCollectErrorsLarge"
        Me.picCollectErrorsLarge.Size = New System.Drawing.Size(32, 32)
        Me.picCollectErrorsLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCollectErrorsLarge.TabIndex = 133
        Me.picCollectErrorsLarge.TabStop = False
        '
        'picIconPDFtoolsSmall
        '
        Me.picIconPDFtoolsSmall.BackColor = System.Drawing.Color.Transparent
        Me.picIconPDFtoolsSmall.Image = CType(resources.GetObject("picIconPDFtoolsSmall.Image"), System.Drawing.Image)
        Me.picIconPDFtoolsSmall.Location = New System.Drawing.Point(198, 64)
        Me.picIconPDFtoolsSmall.Name = "picIconPDFtoolsSmall"
        Me.picIconPDFtoolsSmall.Size = New System.Drawing.Size(16, 16)
        Me.picIconPDFtoolsSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconPDFtoolsSmall.TabIndex = 126
        Me.picIconPDFtoolsSmall.TabStop = False
        Me.picIconPDFtoolsSmall.Visible = False
        '
        'picIconPDFtoolsLarge
        '
        Me.picIconPDFtoolsLarge.BackColor = System.Drawing.Color.Transparent
        Me.picIconPDFtoolsLarge.Image = CType(resources.GetObject("picIconPDFtoolsLarge.Image"), System.Drawing.Image)
        Me.picIconPDFtoolsLarge.Location = New System.Drawing.Point(154, 64)
        Me.picIconPDFtoolsLarge.Name = "picIconPDFtoolsLarge"
        Me.picIconPDFtoolsLarge.Size = New System.Drawing.Size(32, 32)
        Me.picIconPDFtoolsLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconPDFtoolsLarge.TabIndex = 125
        Me.picIconPDFtoolsLarge.TabStop = False
        '
        'picStartDisabled
        '
        Me.picStartDisabled.BackColor = System.Drawing.Color.Transparent
        Me.picStartDisabled.Image = CType(resources.GetObject("picStartDisabled.Image"), System.Drawing.Image)
        Me.picStartDisabled.Location = New System.Drawing.Point(520, 125)
        Me.picStartDisabled.Name = "picStartDisabled"
        Me.picStartDisabled.Size = New System.Drawing.Size(42, 42)
        Me.picStartDisabled.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStartDisabled.TabIndex = 124
        Me.picStartDisabled.TabStop = False
        '
        'picStartStandby
        '
        Me.picStartStandby.BackColor = System.Drawing.Color.Transparent
        Me.picStartStandby.Image = CType(resources.GetObject("picStartStandby.Image"), System.Drawing.Image)
        Me.picStartStandby.Location = New System.Drawing.Point(424, 125)
        Me.picStartStandby.Name = "picStartStandby"
        Me.picStartStandby.Size = New System.Drawing.Size(42, 42)
        Me.picStartStandby.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStartStandby.TabIndex = 123
        Me.picStartStandby.TabStop = False
        '
        'picStartWorkflow
        '
        Me.picStartWorkflow.BackColor = System.Drawing.Color.Transparent
        Me.picStartWorkflow.Image = CType(resources.GetObject("picStartWorkflow.Image"), System.Drawing.Image)
        Me.picStartWorkflow.Location = New System.Drawing.Point(328, 125)
        Me.picStartWorkflow.Name = "picStartWorkflow"
        Me.picStartWorkflow.Size = New System.Drawing.Size(42, 42)
        Me.picStartWorkflow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStartWorkflow.TabIndex = 120
        Me.picStartWorkflow.TabStop = False
        '
        'picTriggerHotfolderSmall
        '
        Me.picTriggerHotfolderSmall.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerHotfolderSmall.Image = CType(resources.GetObject("picTriggerHotfolderSmall.Image"), System.Drawing.Image)
        Me.picTriggerHotfolderSmall.Location = New System.Drawing.Point(357, 14)
        Me.picTriggerHotfolderSmall.Name = "picTriggerHotfolderSmall"
        Me.picTriggerHotfolderSmall.Size = New System.Drawing.Size(16, 16)
        Me.picTriggerHotfolderSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerHotfolderSmall.TabIndex = 119
        Me.picTriggerHotfolderSmall.TabStop = False
        '
        'picTriggerHotfolder
        '
        Me.picTriggerHotfolder.BackColor = System.Drawing.Color.Transparent
        Me.picTriggerHotfolder.Image = CType(resources.GetObject("picTriggerHotfolder.Image"), System.Drawing.Image)
        Me.picTriggerHotfolder.Location = New System.Drawing.Point(294, 14)
        Me.picTriggerHotfolder.Name = "picTriggerHotfolder"
        Me.picTriggerHotfolder.Size = New System.Drawing.Size(48, 48)
        Me.picTriggerHotfolder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggerHotfolder.TabIndex = 118
        Me.picTriggerHotfolder.TabStop = False
        '
        'picTriggers
        '
        Me.picTriggers.BackColor = System.Drawing.Color.Transparent
        Me.picTriggers.Image = CType(resources.GetObject("picTriggers.Image"), System.Drawing.Image)
        Me.picTriggers.Location = New System.Drawing.Point(224, 125)
        Me.picTriggers.Name = "picTriggers"
        Me.picTriggers.Size = New System.Drawing.Size(16, 16)
        Me.picTriggers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTriggers.TabIndex = 117
        Me.picTriggers.TabStop = False
        Me.picTriggers.Visible = False
        '
        'picServiceError
        '
        Me.picServiceError.BackColor = System.Drawing.Color.Transparent
        Me.picServiceError.Image = CType(resources.GetObject("picServiceError.Image"), System.Drawing.Image)
        Me.picServiceError.Location = New System.Drawing.Point(678, 125)
        Me.picServiceError.Name = "picServiceError"
        Me.picServiceError.Size = New System.Drawing.Size(24, 24)
        Me.picServiceError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picServiceError.TabIndex = 108
        Me.picServiceError.TabStop = False
        Me.picServiceError.Visible = False
        '
        'picShadow
        '
        Me.picShadow.BackColor = System.Drawing.Color.Transparent
        Me.picShadow.Image = CType(resources.GetObject("picShadow.Image"), System.Drawing.Image)
        Me.picShadow.Location = New System.Drawing.Point(12, 12)
        Me.picShadow.Name = "picShadow"
        Me.picShadow.Size = New System.Drawing.Size(32, 32)
        Me.picShadow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picShadow.TabIndex = 107
        Me.picShadow.TabStop = False
        Me.picShadow.Visible = False
        '
        'picServiceRefresh
        '
        Me.picServiceRefresh.BackColor = System.Drawing.Color.Transparent
        Me.picServiceRefresh.Image = CType(resources.GetObject("picServiceRefresh.Image"), System.Drawing.Image)
        Me.picServiceRefresh.Location = New System.Drawing.Point(653, 125)
        Me.picServiceRefresh.Name = "picServiceRefresh"
        Me.picServiceRefresh.Size = New System.Drawing.Size(24, 24)
        Me.picServiceRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picServiceRefresh.TabIndex = 104
        Me.picServiceRefresh.TabStop = False
        Me.picServiceRefresh.Visible = False
        '
        'picServiceStop
        '
        Me.picServiceStop.BackColor = System.Drawing.Color.Transparent
        Me.picServiceStop.Image = CType(resources.GetObject("picServiceStop.Image"), System.Drawing.Image)
        Me.picServiceStop.Location = New System.Drawing.Point(627, 125)
        Me.picServiceStop.Name = "picServiceStop"
        Me.picServiceStop.Size = New System.Drawing.Size(24, 24)
        Me.picServiceStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picServiceStop.TabIndex = 103
        Me.picServiceStop.TabStop = False
        Me.picServiceStop.Visible = False
        '
        'picMissingSmall
        '
        Me.picMissingSmall.BackColor = System.Drawing.Color.Transparent
        Me.picMissingSmall.Image = CType(resources.GetObject("picMissingSmall.Image"), System.Drawing.Image)
        Me.picMissingSmall.Location = New System.Drawing.Point(198, 125)
        Me.picMissingSmall.Name = "picMissingSmall"
        Me.picMissingSmall.Size = New System.Drawing.Size(16, 16)
        Me.picMissingSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMissingSmall.TabIndex = 100
        Me.picMissingSmall.TabStop = False
        Me.picMissingSmall.Visible = False
        '
        'picMissingLarge
        '
        Me.picMissingLarge.BackColor = System.Drawing.Color.Transparent
        Me.picMissingLarge.Image = CType(resources.GetObject("picMissingLarge.Image"), System.Drawing.Image)
        Me.picMissingLarge.Location = New System.Drawing.Point(154, 125)
        Me.picMissingLarge.Name = "picMissingLarge"
        Me.picMissingLarge.Size = New System.Drawing.Size(32, 32)
        Me.picMissingLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMissingLarge.TabIndex = 99
        Me.picMissingLarge.TabStop = False
        '
        'picWorkflowStartSmall
        '
        Me.picWorkflowStartSmall.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflowStartSmall.Image = CType(resources.GetObject("picWorkflowStartSmall.Image"), System.Drawing.Image)
        Me.picWorkflowStartSmall.Location = New System.Drawing.Point(128, 125)
        Me.picWorkflowStartSmall.Name = "picWorkflowStartSmall"
        Me.picWorkflowStartSmall.Size = New System.Drawing.Size(16, 16)
        Me.picWorkflowStartSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflowStartSmall.TabIndex = 98
        Me.picWorkflowStartSmall.TabStop = False
        Me.picWorkflowStartSmall.Visible = False
        '
        'picWorkflowStartLarge
        '
        Me.picWorkflowStartLarge.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflowStartLarge.Image = CType(resources.GetObject("picWorkflowStartLarge.Image"), System.Drawing.Image)
        Me.picWorkflowStartLarge.Location = New System.Drawing.Point(84, 125)
        Me.picWorkflowStartLarge.Name = "picWorkflowStartLarge"
        Me.picWorkflowStartLarge.Size = New System.Drawing.Size(32, 32)
        Me.picWorkflowStartLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflowStartLarge.TabIndex = 97
        Me.picWorkflowStartLarge.TabStop = False
        '
        'picPluginLibrarySmall
        '
        Me.picPluginLibrarySmall.BackColor = System.Drawing.Color.Transparent
        Me.picPluginLibrarySmall.Image = CType(resources.GetObject("picPluginLibrarySmall.Image"), System.Drawing.Image)
        Me.picPluginLibrarySmall.Location = New System.Drawing.Point(58, 125)
        Me.picPluginLibrarySmall.Name = "picPluginLibrarySmall"
        Me.picPluginLibrarySmall.Size = New System.Drawing.Size(16, 16)
        Me.picPluginLibrarySmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPluginLibrarySmall.TabIndex = 96
        Me.picPluginLibrarySmall.TabStop = False
        Me.picPluginLibrarySmall.Visible = False
        '
        'picPluginLibraryLarge
        '
        Me.picPluginLibraryLarge.BackColor = System.Drawing.Color.Transparent
        Me.picPluginLibraryLarge.Image = CType(resources.GetObject("picPluginLibraryLarge.Image"), System.Drawing.Image)
        Me.picPluginLibraryLarge.Location = New System.Drawing.Point(14, 125)
        Me.picPluginLibraryLarge.Name = "picPluginLibraryLarge"
        Me.picPluginLibraryLarge.Size = New System.Drawing.Size(32, 32)
        Me.picPluginLibraryLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPluginLibraryLarge.TabIndex = 95
        Me.picPluginLibraryLarge.TabStop = False
        '
        'picCategorySmall
        '
        Me.picCategorySmall.BackColor = System.Drawing.Color.Transparent
        Me.picCategorySmall.Image = CType(resources.GetObject("picCategorySmall.Image"), System.Drawing.Image)
        Me.picCategorySmall.Location = New System.Drawing.Point(58, 64)
        Me.picCategorySmall.Name = "picCategorySmall"
        Me.picCategorySmall.Size = New System.Drawing.Size(16, 16)
        Me.picCategorySmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCategorySmall.TabIndex = 76
        Me.picCategorySmall.TabStop = False
        Me.picCategorySmall.Visible = False
        '
        'picCategoryLarge
        '
        Me.picCategoryLarge.BackColor = System.Drawing.Color.Transparent
        Me.picCategoryLarge.Image = CType(resources.GetObject("picCategoryLarge.Image"), System.Drawing.Image)
        Me.picCategoryLarge.Location = New System.Drawing.Point(14, 64)
        Me.picCategoryLarge.Name = "picCategoryLarge"
        Me.picCategoryLarge.Size = New System.Drawing.Size(32, 32)
        Me.picCategoryLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCategoryLarge.TabIndex = 75
        Me.picCategoryLarge.TabStop = False
        '
        'picIconSmallStopDaemon
        '
        Me.picIconSmallStopDaemon.BackColor = System.Drawing.Color.Transparent
        Me.picIconSmallStopDaemon.Image = CType(resources.GetObject("picIconSmallStopDaemon.Image"), System.Drawing.Image)
        Me.picIconSmallStopDaemon.Location = New System.Drawing.Point(198, 14)
        Me.picIconSmallStopDaemon.Name = "picIconSmallStopDaemon"
        Me.picIconSmallStopDaemon.Size = New System.Drawing.Size(16, 16)
        Me.picIconSmallStopDaemon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconSmallStopDaemon.TabIndex = 74
        Me.picIconSmallStopDaemon.TabStop = False
        Me.picIconSmallStopDaemon.Visible = False
        '
        'picIconStopDaemon
        '
        Me.picIconStopDaemon.BackColor = System.Drawing.Color.Transparent
        Me.picIconStopDaemon.Image = CType(resources.GetObject("picIconStopDaemon.Image"), System.Drawing.Image)
        Me.picIconStopDaemon.Location = New System.Drawing.Point(154, 14)
        Me.picIconStopDaemon.Name = "picIconStopDaemon"
        Me.picIconStopDaemon.Size = New System.Drawing.Size(32, 32)
        Me.picIconStopDaemon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconStopDaemon.TabIndex = 73
        Me.picIconStopDaemon.TabStop = False
        '
        'picIconSmallRestartDaemon
        '
        Me.picIconSmallRestartDaemon.BackColor = System.Drawing.Color.Transparent
        Me.picIconSmallRestartDaemon.Image = CType(resources.GetObject("picIconSmallRestartDaemon.Image"), System.Drawing.Image)
        Me.picIconSmallRestartDaemon.Location = New System.Drawing.Point(128, 14)
        Me.picIconSmallRestartDaemon.Name = "picIconSmallRestartDaemon"
        Me.picIconSmallRestartDaemon.Size = New System.Drawing.Size(16, 16)
        Me.picIconSmallRestartDaemon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconSmallRestartDaemon.TabIndex = 72
        Me.picIconSmallRestartDaemon.TabStop = False
        Me.picIconSmallRestartDaemon.Visible = False
        '
        'picIconRestartDaemon
        '
        Me.picIconRestartDaemon.BackColor = System.Drawing.Color.Transparent
        Me.picIconRestartDaemon.Image = CType(resources.GetObject("picIconRestartDaemon.Image"), System.Drawing.Image)
        Me.picIconRestartDaemon.Location = New System.Drawing.Point(84, 14)
        Me.picIconRestartDaemon.Name = "picIconRestartDaemon"
        Me.picIconRestartDaemon.Size = New System.Drawing.Size(32, 32)
        Me.picIconRestartDaemon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIconRestartDaemon.TabIndex = 71
        Me.picIconRestartDaemon.TabStop = False
        '
        'lblDisabled
        '
        Me.lblDisabled.BackColor = System.Drawing.Color.Firebrick
        Me.lblDisabled.ForeColor = System.Drawing.Color.White
        Me.lblDisabled.Location = New System.Drawing.Point(741, 168)
        Me.lblDisabled.Name = "lblDisabled"
        Me.lblDisabled.Size = New System.Drawing.Size(99, 50)
        Me.lblDisabled.TabIndex = 320
        Me.lblDisabled.Text = "DISABLED"
        Me.lblDisabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEnabled
        '
        Me.lblEnabled.BackColor = System.Drawing.Color.Green
        Me.lblEnabled.ForeColor = System.Drawing.Color.White
        Me.lblEnabled.Location = New System.Drawing.Point(741, 280)
        Me.lblEnabled.Name = "lblEnabled"
        Me.lblEnabled.Size = New System.Drawing.Size(99, 50)
        Me.lblEnabled.TabIndex = 321
        Me.lblEnabled.Text = "ENABLED"
        Me.lblEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStandby
        '
        Me.lblStandby.BackColor = System.Drawing.Color.Gray
        Me.lblStandby.ForeColor = System.Drawing.Color.White
        Me.lblStandby.Location = New System.Drawing.Point(846, 107)
        Me.lblStandby.Name = "lblStandby"
        Me.lblStandby.Size = New System.Drawing.Size(99, 50)
        Me.lblStandby.TabIndex = 322
        Me.lblStandby.Text = "STANDBY"
        Me.lblStandby.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblShared
        '
        Me.lblShared.BackColor = System.Drawing.Color.MediumBlue
        Me.lblShared.ForeColor = System.Drawing.Color.White
        Me.lblShared.Location = New System.Drawing.Point(741, 107)
        Me.lblShared.Name = "lblShared"
        Me.lblShared.Size = New System.Drawing.Size(99, 50)
        Me.lblShared.TabIndex = 323
        Me.lblShared.Text = "SHARED"
        Me.lblShared.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDisabledLight
        '
        Me.lblDisabledLight.BackColor = System.Drawing.Color.IndianRed
        Me.lblDisabledLight.ForeColor = System.Drawing.Color.White
        Me.lblDisabledLight.Location = New System.Drawing.Point(741, 218)
        Me.lblDisabledLight.Name = "lblDisabledLight"
        Me.lblDisabledLight.Size = New System.Drawing.Size(99, 50)
        Me.lblDisabledLight.TabIndex = 324
        Me.lblDisabledLight.Text = "DISABLED LIGHT"
        Me.lblDisabledLight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWarning
        '
        Me.lblWarning.BackColor = System.Drawing.Color.Olive
        Me.lblWarning.ForeColor = System.Drawing.Color.White
        Me.lblWarning.Location = New System.Drawing.Point(846, 218)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(99, 50)
        Me.lblWarning.TabIndex = 325
        Me.lblWarning.Text = "WARNING"
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWarningLight
        '
        Me.lblWarningLight.BackColor = System.Drawing.Color.DarkKhaki
        Me.lblWarningLight.ForeColor = System.Drawing.Color.Black
        Me.lblWarningLight.Location = New System.Drawing.Point(846, 268)
        Me.lblWarningLight.Name = "lblWarningLight"
        Me.lblWarningLight.Size = New System.Drawing.Size(99, 50)
        Me.lblWarningLight.TabIndex = 326
        Me.lblWarningLight.Text = "WARNING LIGHT"
        Me.lblWarningLight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStandbyLight
        '
        Me.lblStandbyLight.BackColor = System.Drawing.Color.LightGray
        Me.lblStandbyLight.ForeColor = System.Drawing.Color.Black
        Me.lblStandbyLight.Location = New System.Drawing.Point(846, 157)
        Me.lblStandbyLight.Name = "lblStandbyLight"
        Me.lblStandbyLight.Size = New System.Drawing.Size(99, 50)
        Me.lblStandbyLight.TabIndex = 327
        Me.lblStandbyLight.Text = "STANDBY LIGHT"
        Me.lblStandbyLight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEnabledAlternate
        '
        Me.lblEnabledAlternate.BackColor = System.Drawing.Color.Honeydew
        Me.lblEnabledAlternate.ForeColor = System.Drawing.Color.Black
        Me.lblEnabledAlternate.Location = New System.Drawing.Point(741, 330)
        Me.lblEnabledAlternate.Name = "lblEnabledAlternate"
        Me.lblEnabledAlternate.Size = New System.Drawing.Size(99, 50)
        Me.lblEnabledAlternate.TabIndex = 328
        Me.lblEnabledAlternate.Text = "ENABLED ALTERNATE"
        Me.lblEnabledAlternate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picServiceStart
        '
        Me.picServiceStart.BackColor = System.Drawing.Color.Transparent
        Me.picServiceStart.Image = CType(resources.GetObject("picServiceStart.Image"), System.Drawing.Image)
        Me.picServiceStart.Location = New System.Drawing.Point(601, 125)
        Me.picServiceStart.Name = "picServiceStart"
        Me.picServiceStart.Size = New System.Drawing.Size(24, 24)
        Me.picServiceStart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picServiceStart.TabIndex = 102
        Me.picServiceStart.TabStop = False
        Me.picServiceStart.Visible = False
        '
        'picWorkflow
        '
        Me.picWorkflow.BackColor = System.Drawing.Color.Transparent
        Me.picWorkflow.Image = CType(resources.GetObject("picWorkflow.Image"), System.Drawing.Image)
        Me.picWorkflow.Location = New System.Drawing.Point(246, 125)
        Me.picWorkflow.Name = "picWorkflow"
        Me.picWorkflow.Size = New System.Drawing.Size(16, 16)
        Me.picWorkflow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWorkflow.TabIndex = 329
        Me.picWorkflow.TabStop = False
        Me.picWorkflow.Visible = False
        '
        'picBackupConfigSmall
        '
        Me.picBackupConfigSmall.BackColor = System.Drawing.Color.Transparent
        Me.picBackupConfigSmall.Image = CType(resources.GetObject("picBackupConfigSmall.Image"), System.Drawing.Image)
        Me.picBackupConfigSmall.Location = New System.Drawing.Point(58, 385)
        Me.picBackupConfigSmall.Name = "picBackupConfigSmall"
        Me.picBackupConfigSmall.Size = New System.Drawing.Size(16, 16)
        Me.picBackupConfigSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBackupConfigSmall.TabIndex = 331
        Me.picBackupConfigSmall.TabStop = False
        Me.picBackupConfigSmall.Visible = False
        '
        'picBackupConfigLarge
        '
        Me.picBackupConfigLarge.BackColor = System.Drawing.Color.Transparent
        Me.picBackupConfigLarge.Image = CType(resources.GetObject("picBackupConfigLarge.Image"), System.Drawing.Image)
        Me.picBackupConfigLarge.Location = New System.Drawing.Point(14, 385)
        Me.picBackupConfigLarge.Name = "picBackupConfigLarge"
        Me.picBackupConfigLarge.Size = New System.Drawing.Size(32, 32)
        Me.picBackupConfigLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBackupConfigLarge.TabIndex = 330
        Me.picBackupConfigLarge.TabStop = False
        '
        'picOpen
        '
        Me.picOpen.BackColor = System.Drawing.Color.Transparent
        Me.picOpen.Image = CType(resources.GetObject("picOpen.Image"), System.Drawing.Image)
        Me.picOpen.Location = New System.Drawing.Point(268, 125)
        Me.picOpen.Name = "picOpen"
        Me.picOpen.Size = New System.Drawing.Size(16, 16)
        Me.picOpen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOpen.TabIndex = 332
        Me.picOpen.TabStop = False
        Me.picOpen.Visible = False
        '
        'picClose
        '
        Me.picClose.BackColor = System.Drawing.Color.Transparent
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(290, 125)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(16, 16)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picClose.TabIndex = 333
        Me.picClose.TabStop = False
        Me.picClose.Visible = False
        '
        'picStartPaired
        '
        Me.picStartPaired.BackColor = System.Drawing.Color.Transparent
        Me.picStartPaired.Image = CType(resources.GetObject("picStartPaired.Image"), System.Drawing.Image)
        Me.picStartPaired.Location = New System.Drawing.Point(376, 125)
        Me.picStartPaired.Name = "picStartPaired"
        Me.picStartPaired.Size = New System.Drawing.Size(42, 42)
        Me.picStartPaired.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStartPaired.TabIndex = 334
        Me.picStartPaired.TabStop = False
        '
        'picStandbyPaired
        '
        Me.picStandbyPaired.BackColor = System.Drawing.Color.Transparent
        Me.picStandbyPaired.Image = CType(resources.GetObject("picStandbyPaired.Image"), System.Drawing.Image)
        Me.picStandbyPaired.Location = New System.Drawing.Point(472, 125)
        Me.picStandbyPaired.Name = "picStandbyPaired"
        Me.picStandbyPaired.Size = New System.Drawing.Size(42, 42)
        Me.picStandbyPaired.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStandbyPaired.TabIndex = 335
        Me.picStandbyPaired.TabStop = False
        '
        'picProcesMonitorSmall
        '
        Me.picProcesMonitorSmall.BackColor = System.Drawing.Color.Transparent
        Me.picProcesMonitorSmall.Image = CType(resources.GetObject("picProcesMonitorSmall.Image"), System.Drawing.Image)
        Me.picProcesMonitorSmall.Location = New System.Drawing.Point(128, 385)
        Me.picProcesMonitorSmall.Name = "picProcesMonitorSmall"
        Me.picProcesMonitorSmall.Size = New System.Drawing.Size(16, 16)
        Me.picProcesMonitorSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProcesMonitorSmall.TabIndex = 337
        Me.picProcesMonitorSmall.TabStop = False
        Me.picProcesMonitorSmall.Visible = False
        '
        'picProcesMonitorLarge
        '
        Me.picProcesMonitorLarge.BackColor = System.Drawing.Color.Transparent
        Me.picProcesMonitorLarge.Image = CType(resources.GetObject("picProcesMonitorLarge.Image"), System.Drawing.Image)
        Me.picProcesMonitorLarge.Location = New System.Drawing.Point(84, 385)
        Me.picProcesMonitorLarge.Name = "picProcesMonitorLarge"
        Me.picProcesMonitorLarge.Size = New System.Drawing.Size(32, 32)
        Me.picProcesMonitorLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProcesMonitorLarge.TabIndex = 336
        Me.picProcesMonitorLarge.TabStop = False
        '
        'picClose2
        '
        Me.picClose2.BackColor = System.Drawing.Color.Transparent
        Me.picClose2.Image = CType(resources.GetObject("picClose2.Image"), System.Drawing.Image)
        Me.picClose2.Location = New System.Drawing.Point(290, 147)
        Me.picClose2.Name = "picClose2"
        Me.picClose2.Size = New System.Drawing.Size(16, 16)
        Me.picClose2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picClose2.TabIndex = 338
        Me.picClose2.TabStop = False
        Me.picClose2.Visible = False
        '
        'picOpen2
        '
        Me.picOpen2.BackColor = System.Drawing.Color.Transparent
        Me.picOpen2.Image = CType(resources.GetObject("picOpen2.Image"), System.Drawing.Image)
        Me.picOpen2.Location = New System.Drawing.Point(266, 147)
        Me.picOpen2.Name = "picOpen2"
        Me.picOpen2.Size = New System.Drawing.Size(16, 16)
        Me.picOpen2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOpen2.TabIndex = 339
        Me.picOpen2.TabStop = False
        Me.picOpen2.Visible = False
        '
        'picRemoteUploadSmall
        '
        Me.picRemoteUploadSmall.BackColor = System.Drawing.Color.Transparent
        Me.picRemoteUploadSmall.Image = CType(resources.GetObject("picRemoteUploadSmall.Image"), System.Drawing.Image)
        Me.picRemoteUploadSmall.Location = New System.Drawing.Point(268, 385)
        Me.picRemoteUploadSmall.Name = "picRemoteUploadSmall"
        Me.picRemoteUploadSmall.Size = New System.Drawing.Size(16, 16)
        Me.picRemoteUploadSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoteUploadSmall.TabIndex = 341
        Me.picRemoteUploadSmall.TabStop = False
        Me.picRemoteUploadSmall.Visible = False
        '
        'picRemoteUploadLarge
        '
        Me.picRemoteUploadLarge.BackColor = System.Drawing.Color.Transparent
        Me.picRemoteUploadLarge.Image = CType(resources.GetObject("picRemoteUploadLarge.Image"), System.Drawing.Image)
        Me.picRemoteUploadLarge.Location = New System.Drawing.Point(224, 385)
        Me.picRemoteUploadLarge.Name = "picRemoteUploadLarge"
        Me.picRemoteUploadLarge.Size = New System.Drawing.Size(32, 32)
        Me.picRemoteUploadLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRemoteUploadLarge.TabIndex = 340
        Me.picRemoteUploadLarge.TabStop = False
        '
        'picCategorySmallClosed
        '
        Me.picCategorySmallClosed.BackColor = System.Drawing.Color.Transparent
        Me.picCategorySmallClosed.Image = CType(resources.GetObject("picCategorySmallClosed.Image"), System.Drawing.Image)
        Me.picCategorySmallClosed.Location = New System.Drawing.Point(84, 64)
        Me.picCategorySmallClosed.Name = "picCategorySmallClosed"
        Me.picCategorySmallClosed.Size = New System.Drawing.Size(16, 16)
        Me.picCategorySmallClosed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCategorySmallClosed.TabIndex = 342
        Me.picCategorySmallClosed.TabStop = False
        Me.picCategorySmallClosed.Visible = False
        '
        'picInfo
        '
        Me.picInfo.BackColor = System.Drawing.Color.Transparent
        Me.picInfo.Image = CType(resources.GetObject("picInfo.Image"), System.Drawing.Image)
        Me.picInfo.Location = New System.Drawing.Point(240, 14)
        Me.picInfo.Name = "picInfo"
        Me.picInfo.Size = New System.Drawing.Size(16, 16)
        Me.picInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInfo.TabIndex = 343
        Me.picInfo.TabStop = False
        Me.picInfo.Visible = False
        '
        'picVisualExporterSmall
        '
        Me.picVisualExporterSmall.BackColor = System.Drawing.Color.Transparent
        Me.picVisualExporterSmall.Image = CType(resources.GetObject("picVisualExporterSmall.Image"), System.Drawing.Image)
        Me.picVisualExporterSmall.Location = New System.Drawing.Point(478, 385)
        Me.picVisualExporterSmall.Name = "picVisualExporterSmall"
        Me.picVisualExporterSmall.Size = New System.Drawing.Size(16, 16)
        Me.picVisualExporterSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVisualExporterSmall.TabIndex = 345
        Me.picVisualExporterSmall.TabStop = False
        Me.picVisualExporterSmall.Visible = False
        '
        'picVisualExporterLarge
        '
        Me.picVisualExporterLarge.BackColor = System.Drawing.Color.Transparent
        Me.picVisualExporterLarge.Image = CType(resources.GetObject("picVisualExporterLarge.Image"), System.Drawing.Image)
        Me.picVisualExporterLarge.Location = New System.Drawing.Point(434, 385)
        Me.picVisualExporterLarge.Name = "picVisualExporterLarge"
        Me.picVisualExporterLarge.Size = New System.Drawing.Size(32, 32)
        Me.picVisualExporterLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVisualExporterLarge.TabIndex = 344
        Me.picVisualExporterLarge.TabStop = False
        '
        'picAbortWorkflowTreeSmall
        '
        Me.picAbortWorkflowTreeSmall.BackColor = System.Drawing.Color.Transparent
        Me.picAbortWorkflowTreeSmall.Image = CType(resources.GetObject("picAbortWorkflowTreeSmall.Image"), System.Drawing.Image)
        Me.picAbortWorkflowTreeSmall.Location = New System.Drawing.Point(576, 385)
        Me.picAbortWorkflowTreeSmall.Name = "picAbortWorkflowTreeSmall"
        Me.picAbortWorkflowTreeSmall.Size = New System.Drawing.Size(16, 16)
        Me.picAbortWorkflowTreeSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAbortWorkflowTreeSmall.TabIndex = 347
        Me.picAbortWorkflowTreeSmall.TabStop = False
        Me.picAbortWorkflowTreeSmall.Visible = False
        '
        'picAbortWorkflowTreeLarge
        '
        Me.picAbortWorkflowTreeLarge.BackColor = System.Drawing.Color.Transparent
        Me.picAbortWorkflowTreeLarge.Image = CType(resources.GetObject("picAbortWorkflowTreeLarge.Image"), System.Drawing.Image)
        Me.picAbortWorkflowTreeLarge.Location = New System.Drawing.Point(532, 385)
        Me.picAbortWorkflowTreeLarge.Name = "picAbortWorkflowTreeLarge"
        Me.picAbortWorkflowTreeLarge.Size = New System.Drawing.Size(32, 32)
        Me.picAbortWorkflowTreeLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAbortWorkflowTreeLarge.TabIndex = 346
        Me.picAbortWorkflowTreeLarge.TabStop = False
        '
        'picEditGreen
        '
        Me.picEditGreen.BackColor = System.Drawing.Color.Transparent
        Me.picEditGreen.Image = CType(resources.GetObject("picEditGreen.Image"), System.Drawing.Image)
        Me.picEditGreen.Location = New System.Drawing.Point(686, 401)
        Me.picEditGreen.Name = "picEditGreen"
        Me.picEditGreen.Size = New System.Drawing.Size(16, 16)
        Me.picEditGreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEditGreen.TabIndex = 349
        Me.picEditGreen.TabStop = False
        Me.picEditGreen.Visible = False
        '
        'frmLib
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 444)
        Me.Controls.Add(Me.picEditGreen)
        Me.Controls.Add(Me.picAbortWorkflowTreeSmall)
        Me.Controls.Add(Me.picAbortWorkflowTreeLarge)
        Me.Controls.Add(Me.picVisualExporterSmall)
        Me.Controls.Add(Me.picVisualExporterLarge)
        Me.Controls.Add(Me.picInfo)
        Me.Controls.Add(Me.picCategorySmallClosed)
        Me.Controls.Add(Me.picRemoteUploadSmall)
        Me.Controls.Add(Me.picRemoteUploadLarge)
        Me.Controls.Add(Me.picOpen2)
        Me.Controls.Add(Me.picClose2)
        Me.Controls.Add(Me.picProcesMonitorSmall)
        Me.Controls.Add(Me.picProcesMonitorLarge)
        Me.Controls.Add(Me.picStandbyPaired)
        Me.Controls.Add(Me.picStartPaired)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.picOpen)
        Me.Controls.Add(Me.picBackupConfigSmall)
        Me.Controls.Add(Me.picBackupConfigLarge)
        Me.Controls.Add(Me.picWorkflow)
        Me.Controls.Add(Me.lblEnabledAlternate)
        Me.Controls.Add(Me.lblStandbyLight)
        Me.Controls.Add(Me.lblWarningLight)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.lblDisabledLight)
        Me.Controls.Add(Me.lblShared)
        Me.Controls.Add(Me.lblStandby)
        Me.Controls.Add(Me.lblEnabled)
        Me.Controls.Add(Me.lblDisabled)
        Me.Controls.Add(Me.picTriggerWorkflowLarge)
        Me.Controls.Add(Me.picTriggerWorkflowSmall)
        Me.Controls.Add(Me.picTriggerSyslogLarge)
        Me.Controls.Add(Me.picTriggerSyslogSmall)
        Me.Controls.Add(Me.picTriggerProcessLarge)
        Me.Controls.Add(Me.picTriggerProcessSmall)
        Me.Controls.Add(Me.picTriggerOnConditionLarge)
        Me.Controls.Add(Me.picTriggerOnConditionSmall)
        Me.Controls.Add(Me.picTriggerJobTicketSmall)
        Me.Controls.Add(Me.picTriggerJobTicketLarge)
        Me.Controls.Add(Me.picTriggerEventLogLarge)
        Me.Controls.Add(Me.picTriggerEventLogSmall)
        Me.Controls.Add(Me.picReadRSSSmall)
        Me.Controls.Add(Me.picReadRSSLarge)
        Me.Controls.Add(Me.picFTPlistSmall)
        Me.Controls.Add(Me.picFTPlistLarge)
        Me.Controls.Add(Me.picrsExport2FileSmall)
        Me.Controls.Add(Me.picrsExport2FileLarge)
        Me.Controls.Add(Me.picrsFunctionSmall)
        Me.Controls.Add(Me.picrsFunctionLarge)
        Me.Controls.Add(Me.picrsFileListSmall)
        Me.Controls.Add(Me.picrsFileListLarge)
        Me.Controls.Add(Me.picrsOutput2LogSmall)
        Me.Controls.Add(Me.picrsOutput2LogLarge)
        Me.Controls.Add(Me.picRunStoredProcedureSmall)
        Me.Controls.Add(Me.picRunStoredProcedureLarge)
        Me.Controls.Add(Me.picReadEventLogSmall)
        Me.Controls.Add(Me.picReadEventLogLarge)
        Me.Controls.Add(Me.picADinfoSmall)
        Me.Controls.Add(Me.picADinfoLarge)
        Me.Controls.Add(Me.picXMLimportSmall)
        Me.Controls.Add(Me.picXMLimportLarge)
        Me.Controls.Add(Me.picRollbackTransactionSmall)
        Me.Controls.Add(Me.picRollbackTransactionLarge)
        Me.Controls.Add(Me.picCommitTransactionSmall)
        Me.Controls.Add(Me.picCommitTransactionLarge)
        Me.Controls.Add(Me.picBeginTransactionSmall)
        Me.Controls.Add(Me.picBeginTransactionLarge)
        Me.Controls.Add(Me.picOutput2FileSmall)
        Me.Controls.Add(Me.picOutput2FileLarge)
        Me.Controls.Add(Me.picOutput2DatabaseSmall)
        Me.Controls.Add(Me.picOutput2DatabaseLarge)
        Me.Controls.Add(Me.picrsMoveNextSmall)
        Me.Controls.Add(Me.picrsMoveNextLarge)
        Me.Controls.Add(Me.picrsMoveFirstSmall)
        Me.Controls.Add(Me.picrsMoveFirstLarge)
        Me.Controls.Add(Me.picCloseHandleSmall)
        Me.Controls.Add(Me.picCloseHandleLarge)
        Me.Controls.Add(Me.picExcel2DBSmall)
        Me.Controls.Add(Me.picExcel2DBLarge)
        Me.Controls.Add(Me.picQueryDatabaseSmall)
        Me.Controls.Add(Me.picQueryDatabaseLarge)
        Me.Controls.Add(Me.picOpenDatabaseSmall)
        Me.Controls.Add(Me.picOpenDatabaseLarge)
        Me.Controls.Add(Me.picTrackingUpdateJobSmall)
        Me.Controls.Add(Me.picTrackingUpdateJobLarge)
        Me.Controls.Add(Me.picTrackingDeleteFlowSmall)
        Me.Controls.Add(Me.picTrackingDeleteFlowLarge)
        Me.Controls.Add(Me.picTrackingAddFlowSmall)
        Me.Controls.Add(Me.picTrackingAddFlowLarge)
        Me.Controls.Add(Me.picIconTrackingSmall)
        Me.Controls.Add(Me.picIconTrackingLarge)
        Me.Controls.Add(Me.picJobTicketSmall)
        Me.Controls.Add(Me.picJobTicketLarge)
        Me.Controls.Add(Me.picSetWorkflowSmall)
        Me.Controls.Add(Me.picSetWorkflowLarge)
        Me.Controls.Add(Me.picForEachSmall)
        Me.Controls.Add(Me.picForEachLarge)
        Me.Controls.Add(Me.picSelectCaseSmall)
        Me.Controls.Add(Me.picSelectCaseLarge)
        Me.Controls.Add(Me.picRestartDaemonSmall)
        Me.Controls.Add(Me.picRestartDaemonLarge)
        Me.Controls.Add(Me.picReScheduleSmall)
        Me.Controls.Add(Me.picReScheduleLarge)
        Me.Controls.Add(Me.picErrorActionSmall)
        Me.Controls.Add(Me.picErrorActionLarge)
        Me.Controls.Add(Me.picOnConditionSmall)
        Me.Controls.Add(Me.picOnConditionLarge)
        Me.Controls.Add(Me.picLogControlSmall)
        Me.Controls.Add(Me.picLogControlLarge)
        Me.Controls.Add(Me.picLoadConfigSmall)
        Me.Controls.Add(Me.picLoadConfigLarge)
        Me.Controls.Add(Me.picIfThenElseSmall)
        Me.Controls.Add(Me.picIfThenElseLarge)
        Me.Controls.Add(Me.picForNextSmall)
        Me.Controls.Add(Me.picForNextLarge)
        Me.Controls.Add(Me.picForkWorkflowSmall)
        Me.Controls.Add(Me.picForkWorkflowLarge)
        Me.Controls.Add(Me.picDoWhileSmall)
        Me.Controls.Add(Me.picDoWhileLarge)
        Me.Controls.Add(Me.picCollectErrorsSmall)
        Me.Controls.Add(Me.picCollectErrorsLarge)
        Me.Controls.Add(Me.picIconPDFtoolsSmall)
        Me.Controls.Add(Me.picIconPDFtoolsLarge)
        Me.Controls.Add(Me.picStartDisabled)
        Me.Controls.Add(Me.picStartStandby)
        Me.Controls.Add(Me.picStartWorkflow)
        Me.Controls.Add(Me.picTriggerHotfolderSmall)
        Me.Controls.Add(Me.picTriggerHotfolder)
        Me.Controls.Add(Me.picTriggers)
        Me.Controls.Add(Me.picServiceError)
        Me.Controls.Add(Me.picShadow)
        Me.Controls.Add(Me.picServiceRefresh)
        Me.Controls.Add(Me.picServiceStop)
        Me.Controls.Add(Me.picServiceStart)
        Me.Controls.Add(Me.picMissingSmall)
        Me.Controls.Add(Me.picMissingLarge)
        Me.Controls.Add(Me.picWorkflowStartSmall)
        Me.Controls.Add(Me.picWorkflowStartLarge)
        Me.Controls.Add(Me.picPluginLibrarySmall)
        Me.Controls.Add(Me.picPluginLibraryLarge)
        Me.Controls.Add(Me.picCategorySmall)
        Me.Controls.Add(Me.picCategoryLarge)
        Me.Controls.Add(Me.picIconSmallStopDaemon)
        Me.Controls.Add(Me.picIconStopDaemon)
        Me.Controls.Add(Me.picIconSmallRestartDaemon)
        Me.Controls.Add(Me.picIconRestartDaemon)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmLib"
        Me.Text = "frmLib"
        CType(Me.picTriggerWorkflowLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerWorkflowSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerSyslogLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerSyslogSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerProcessLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerProcessSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerOnConditionLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerOnConditionSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerJobTicketSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerJobTicketLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerEventLogLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerEventLogSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReadRSSSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReadRSSLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFTPlistSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFTPlistLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsExport2FileSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsExport2FileLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsFunctionSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsFunctionLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsFileListSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsFileListLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsOutput2LogSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsOutput2LogLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRunStoredProcedureSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRunStoredProcedureLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReadEventLogSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReadEventLogLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picADinfoSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picADinfoLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLimportSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXMLimportLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRollbackTransactionSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRollbackTransactionLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCommitTransactionSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCommitTransactionLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBeginTransactionSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBeginTransactionLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutput2FileSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutput2FileLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutput2DatabaseSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutput2DatabaseLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsMoveNextSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsMoveNextLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsMoveFirstSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picrsMoveFirstLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCloseHandleSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCloseHandleLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExcel2DBSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExcel2DBLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQueryDatabaseSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQueryDatabaseLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOpenDatabaseSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOpenDatabaseLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrackingUpdateJobSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrackingUpdateJobLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrackingDeleteFlowSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrackingDeleteFlowLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrackingAddFlowSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrackingAddFlowLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconTrackingSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconTrackingLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picJobTicketSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picJobTicketLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSetWorkflowSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSetWorkflowLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForEachSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForEachLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectCaseSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectCaseLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRestartDaemonSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRestartDaemonLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReScheduleSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReScheduleLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picErrorActionSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picErrorActionLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOnConditionSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOnConditionLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogControlSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogControlLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoadConfigSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoadConfigLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIfThenElseSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIfThenElseLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForNextSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForNextLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForkWorkflowSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForkWorkflowLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDoWhileSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDoWhileLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCollectErrorsSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCollectErrorsLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconPDFtoolsSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconPDFtoolsLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStartDisabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStartStandby, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStartWorkflow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerHotfolderSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggerHotfolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTriggers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServiceError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picShadow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServiceRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServiceStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMissingSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMissingLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflowStartSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflowStartLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPluginLibrarySmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPluginLibraryLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCategorySmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCategoryLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSmallStopDaemon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconStopDaemon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSmallRestartDaemon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconRestartDaemon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServiceStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWorkflow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBackupConfigSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBackupConfigLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStartPaired, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStandbyPaired, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProcesMonitorSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProcesMonitorLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClose2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOpen2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoteUploadSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemoteUploadLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCategorySmallClosed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVisualExporterSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVisualExporterLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAbortWorkflowTreeSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAbortWorkflowTreeLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEditGreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
