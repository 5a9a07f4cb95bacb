Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents navDaemonVariables As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkValidate As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents gridACR As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents gridVariableGroups As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents navPrefsLists As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navPrefsListsSub As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents navListACR As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents navListGroups As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmdClearRevision As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkEnablePairing As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdConfigurePairing As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkLog2Database As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navLog2Database As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents gridVariables As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents navPrefsTracking As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmbTrackingGroups As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel16 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdTrackingGroupRemove As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdTrackingGroupAdd As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel17 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents gridTrackingGroupSteps As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents cmdTrackingFlowRemove As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdTrackingFlowAdd As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbTrackingGroupFlows As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel19 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblTrackingFlowSteps As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents colStep As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents colDescription As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents panelTrackingFlows As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents panelTrackingSteps As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdTrackingGroupEdit As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdTrackingFlowEdit As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents panelTrackingGroups As ComponentFactory.Krypton.Toolkit.KryptonPanel
End Class
