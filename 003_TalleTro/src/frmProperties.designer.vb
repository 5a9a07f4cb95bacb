<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkFSenabled As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel20 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents navFixedScheduling As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkFS55 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS50 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS45 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS30 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS40 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS35 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS15 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS20 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS25 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS10 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS05 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFS00 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents navRunHours As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chk23 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk22 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk21 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk20 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk19 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk18 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk17 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk16 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk15 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk14 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk13 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk12 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk09 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk10 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk11 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk06 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk07 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk08 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk03 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk04 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk05 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk02 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk01 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chk00 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents txtAutoStop As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents navRunDays As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkSunday As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkThursday As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFriday As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkSaturday As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkTuesday As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkWednesday As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkMonday As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel21 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkAutoLog As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblInterval As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optStandby As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optDisabled As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optEnabled As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmFixedScheduling As ContextMenuStrip
    Friend WithEvents cmFixedSelectAll As ToolStripMenuItem
    Friend WithEvents cmFixedUnselectAll As ToolStripMenuItem
    Friend WithEvents cmRunHours As ContextMenuStrip
    Friend WithEvents cmRunHoursSelectAll As ToolStripMenuItem
    Friend WithEvents cmRunHoursUnselectAll As ToolStripMenuItem
    Friend WithEvents cmRunDays As ContextMenuStrip
    Friend WithEvents cmDaysSelectAll As ToolStripMenuItem
    Friend WithEvents cmDaysUnselectAll As ToolStripMenuItem
    Friend WithEvents cmbInterval As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents navProperties As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageProperties As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageTracking As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbTrackingFlow As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbTrackingGroup As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents listSteps As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents panelTracking As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents panelSteps As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmbOnErrorWorkflow As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonNavigator2 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage3 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmdClearAll As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents optWeekly As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optSingle As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonPanel2 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents optNORUN As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optRUN As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents myCal As Pabo.Calendar.MonthCalendar
    Friend WithEvents optMonthly As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents cmdToday As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents lblSet As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkRunOnce As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents panelMain As Panel
    Friend WithEvents chkReportingOnly As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkNoPairing As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
