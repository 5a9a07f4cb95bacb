Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuOptionsManageAccounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsSetAdminPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsAccessControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStatusAccount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer
    Friend WithEvents tsMainRemoteOpenSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataColumn15 As System.Data.DataColumn
    Friend WithEvents DataColumn16 As System.Data.DataColumn
    Friend WithEvents mnuFileSaveShared As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDisableWorkflows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEnableWorkflows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWorkflowsHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmWorkflowsRunNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowDisableSEP As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsLockDaemons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsWorkflowTop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsWorkflowBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuOptionsShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picQueryLogTablename As System.Windows.Forms.PictureBox
    Friend WithEvents picLog2DatabaseTablename As System.Windows.Forms.PictureBox
    Friend WithEvents dvPools As MindFusion.Diagramming.WinForms.DiagramView
    Friend WithEvents diaPool As MindFusion.Diagramming.Diagram
    Friend WithEvents tvPool As System.Windows.Forms.TreeView
    Friend WithEvents ilPool As System.Windows.Forms.ImageList
    Friend WithEvents cmDiagramPool As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmPoolAssign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmPoolRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmPoolRenameSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmPoolAssignSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmPoolArrange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmPoolClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ilServices As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator33 As ToolStripSeparator
End Class
