Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuHelpAboutPlugins As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statusMain As System.Windows.Forms.StatusStrip
    Friend WithEvents tsMainLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsMainScriptVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsMainRW As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsWorkflows As System.Windows.Forms.ToolStrip
    Friend WithEvents tsMainSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMainOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMainReload As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMainSepPrint As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMainPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMainServices As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMainFileQueues As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tvCommandList As System.Windows.Forms.TreeView
    Friend WithEvents diaOverview As MindFusion.Diagramming.WinForms.Overview
    Friend WithEvents diaWorkflow As MindFusion.Diagramming.Diagram
    Friend WithEvents dvWorkflow As MindFusion.Diagramming.WinForms.DiagramView
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmWorkflows As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmWorkflowsProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmWorkflowsRunNowSEP As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmWorkflowsCopyTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmWorkflowsMoveTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmWorkflowsMoveToSEP As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmDiagram As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuWorkflowProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowPROPsep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWorkflowPASTEsep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWorkflowEditComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowEnable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowDisable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ilSmall As ImageList
    Friend WithEvents ilLarge As ImageList
    Friend WithEvents tsWorkflow As ToolStrip
    Friend WithEvents tsLogviewer As ToolStrip
    Friend WithEvents tsLogOpen As ToolStripButton
End Class
