Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents navLogViewer As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navPrefs As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageWorkflowDiagram As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navPrefsMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents navPrefsGeneral As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navPrefsLogging As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navPrefsAdvanced As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents txtBackupDirectory As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtDaemonDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkAutoBackup As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbAutoBackup As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents kbBrowseBackupDir As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtRevision As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtMinor As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtMajor As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonNavigator9 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage10 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkAutologInternal As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkLog2Disk As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFilterCS As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkDisableAllLog As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkShowIdent As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkShowNotStable As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkACR As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkProcesReadOnly As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonManagerMain As ComponentFactory.Krypton.Toolkit.KryptonManager
    Friend WithEvents chkHideUnregistered As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkVerboseLogging As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelLog As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents kbBrowseLogdir As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtLogDirectory As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents navMainLogviewer As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageLogViewer As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents gridSharedVariables As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
End Class
