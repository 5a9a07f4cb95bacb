Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend INACTIVITY_LOGOUT As Integer = 30
    Friend noDockSave As Boolean = False
    Friend bSelect As Boolean = False
    Friend selectedProps As New modManagerCommon.CommandProps()
    Friend selectedTrigger As New modManagerCommon.TriggerProps()
    Friend commentProps As New modManagerCommon.CommentProps()
    Friend gVarBuffer As New Collection()
    Friend bNoSave As Boolean = False
    Friend lUsername As String = ""
    Friend lPassword As String = ""
    Friend lRemoteServer As String = "localhost"
    Friend startPos As Integer = 0
    Friend myPos As Integer = 0
    Friend serverSessionID As String = ""
    Friend serverKey As String = ""
    Friend serverLockedDaemons As String = ""
    Friend LastLoginUsername As String = ""
    Friend LastLoginPassword As String = ""
    Friend _LogInit As Boolean = False
    Friend _LogRefresh As Boolean = True
    Friend indexDrag As Integer = -1
    Friend _drag As Boolean = False
    Friend _QueueUpdating As Boolean = False
    Friend _StatusUpdating As Boolean = False
    Friend _StatusDie As Boolean = False
    Friend lastServiceStatus As Integer = -1
    Friend _LogUpdating As Boolean = False
    Friend _LogDie As Boolean = False
    Friend myPosPlugin As Integer = 0

    Public Sub New()
        InitializeComponent()
        MindFusion.Diagramming.Diagram.RegisterItemClass(GetType(IconNodeRoot), "IconNodeRoot", 1)
        MindFusion.Diagramming.Diagram.RegisterItemClass(GetType(IconNode), "IconNode", 1)
        MindFusion.Diagramming.Diagram.RegisterItemClass(GetType(IconNodeTrigger), "IconNodeTrigger", 1)
    End Sub

    Friend WithEvents myDockableWorkspace2 As ComponentFactory.Krypton.Docking.KryptonDockableWorkspace
    Friend WithEvents dockPageDiagram As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileMakeBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileManageBackups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSepPrint As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowsNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowsDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowsRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowsDuplicate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWorkflowsDeleteAllWorkflows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStyle1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStyle2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStyle3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStyle4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStyle5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStyle9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStyle10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStyle11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsManageServices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsManageDatabases As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsQueryDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsSepDB As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsTestExpressions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpWebUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpWebUpdateCheckNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpWebUpdateAutocheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpLicenseManager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
End Class
