<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutPlugins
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAboutPlugins))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.navMain = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pagePlugins = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.navPlugins = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.pageAll = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.pageTriggers = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.lblInfo = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdClose = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ilTriggers = New System.Windows.Forms.ImageList(Me.components)
        Me.listPlugins = New ComponentOwl.BetterListView.BetterListView()
        Me.BetterListViewColumnHeader2 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.BetterListViewColumnHeader4 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.BetterListViewColumnHeader5 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMain.SuspendLayout()
        CType(Me.pagePlugins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagePlugins.SuspendLayout()
        CType(Me.navPlugins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPlugins.SuspendLayout()
        CType(Me.pageAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageTriggers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageTriggers.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.listPlugins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navMain)
        Me.KryptonPanel.Controls.Add(Me.lblInfo)
        Me.KryptonPanel.Controls.Add(Me.cmdClose)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        Me.KryptonPanel.Size = New System.Drawing.Size(882, 640)
        Me.KryptonPanel.TabIndex = 0
        '
        'navMain
        '
        Me.navMain.AllowPageReorder = False
        Me.navMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.navMain.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navMain.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMain.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMain.Location = New System.Drawing.Point(0, 0)
        Me.navMain.Name = "navMain"
        Me.navMain.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.BarRibbonTabGroup
        Me.navMain.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pagePlugins, Me.pageTriggers})
        Me.navMain.SelectedIndex = 0
        Me.navMain.Size = New System.Drawing.Size(882, 571)
        Me.navMain.TabIndex = 9
        Me.navMain.Text = "KryptonNavigator1"
        '
        'pagePlugins
        '
        Me.pagePlugins.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pagePlugins.Controls.Add(Me.navPlugins)
        Me.pagePlugins.Flags = 65535
        Me.pagePlugins.ImageSmall = CType(resources.GetObject("pagePlugins.ImageSmall"), System.Drawing.Image)
        Me.pagePlugins.LastVisibleSet = True
        Me.pagePlugins.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pagePlugins.Name = "pagePlugins"
        Me.pagePlugins.Size = New System.Drawing.Size(880, 528)
        Me.pagePlugins.Text = "Plugins"
        Me.pagePlugins.ToolTipTitle = "Page ToolTip"
        Me.pagePlugins.UniqueName = "8F1DCE0112C648C58F1DCE0112C648C5"
        '
        'navPlugins
        '
        Me.navPlugins.AllowPageReorder = False
        Me.navPlugins.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.navPlugins.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.OneNote
        Me.navPlugins.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navPlugins.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navPlugins.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonAlternate
        Me.navPlugins.Location = New System.Drawing.Point(0, 0)
        Me.navPlugins.Name = "navPlugins"
        Me.navPlugins.PageBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.TabOneNoteProfessional
        Me.navPlugins.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.pageAll})
        Me.navPlugins.SelectedIndex = 0
        Me.navPlugins.Size = New System.Drawing.Size(880, 528)
        Me.navPlugins.TabIndex = 5
        Me.navPlugins.Text = "KryptonNavigator1"
        '
        'pageAll
        '
        Me.pageAll.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageAll.Flags = 65535
        Me.pageAll.LastVisibleSet = True
        Me.pageAll.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageAll.Name = "pageAll"
        Me.pageAll.Size = New System.Drawing.Size(876, 500)
        Me.pageAll.Text = "Show All Plugins"
        Me.pageAll.ToolTipTitle = "Page ToolTip"
        Me.pageAll.UniqueName = "475F5CCE0C1B4AC0475F5CCE0C1B4AC0"
        '
        'pageTriggers
        '
        Me.pageTriggers.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.pageTriggers.Controls.Add(Me.KryptonNavigator1)
        Me.pageTriggers.Flags = 65535
        Me.pageTriggers.ImageSmall = CType(resources.GetObject("pageTriggers.ImageSmall"), System.Drawing.Image)
        Me.pageTriggers.LastVisibleSet = True
        Me.pageTriggers.MinimumSize = New System.Drawing.Size(50, 50)
        Me.pageTriggers.Name = "pageTriggers"
        Me.pageTriggers.Size = New System.Drawing.Size(550, 526)
        Me.pageTriggers.Text = "Triggers"
        Me.pageTriggers.ToolTipTitle = "Page ToolTip"
        Me.pageTriggers.UniqueName = "AB30BA09E3BC488BAB30BA09E3BC488B"
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.AllowPageReorder = False
        Me.KryptonNavigator1.Bar.TabBorderStyle = ComponentFactory.Krypton.Toolkit.TabBorderStyle.OneNote
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonNavigator1.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonAlternate
        Me.KryptonNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.PageBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.TabOneNoteProfessional
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(550, 526)
        Me.KryptonNavigator1.TabIndex = 319
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(546, 498)
        Me.KryptonPage1.Text = "Triggers"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "475F5CCE0C1B4AC0475F5CCE0C1B4AC0"
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.lblInfo.Location = New System.Drawing.Point(3, 577)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(65, 29)
        Me.lblInfo.TabIndex = 8
        Me.lblInfo.Values.Text = "Count"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(3, 612)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(876, 25)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Values.Text = "&Close"
        '
        'ilTriggers
        '
        Me.ilTriggers.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilTriggers.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilTriggers.TransparentColor = System.Drawing.Color.Transparent
        '
        'listPlugins
        '
        Me.listPlugins.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.listPlugins.Columns.Add(Me.BetterListViewColumnHeader2)
        Me.listPlugins.Columns.Add(Me.BetterListViewColumnHeader4)
        Me.listPlugins.Columns.Add(Me.BetterListViewColumnHeader5)
        Me.listPlugins.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listPlugins.FontGroups = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listPlugins.GridLines = ComponentOwl.BetterListView.BetterListViewGridLines.Both
        Me.listPlugins.Location = New System.Drawing.Point(4, 71)
        Me.listPlugins.MultiSelect = False
        Me.listPlugins.Name = "listPlugins"
        Me.listPlugins.Size = New System.Drawing.Size(874, 497)
        Me.listPlugins.TabIndex = 8
        '
        'BetterListViewColumnHeader2
        '
        Me.BetterListViewColumnHeader2.Name = "BetterListViewColumnHeader2"
        Me.BetterListViewColumnHeader2.Text = "Details"
        Me.BetterListViewColumnHeader2.Width = 462
        '
        'BetterListViewColumnHeader4
        '
        Me.BetterListViewColumnHeader4.Name = "BetterListViewColumnHeader4"
        Me.BetterListViewColumnHeader4.Text = "Info"
        Me.BetterListViewColumnHeader4.Width = 301
        '
        'BetterListViewColumnHeader5
        '
        Me.BetterListViewColumnHeader5.Name = "BetterListViewColumnHeader5"
        Me.BetterListViewColumnHeader5.Text = "Type"
        Me.BetterListViewColumnHeader5.Width = 85
        '
        'frmAboutPlugins
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(882, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.listPlugins)
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAboutPlugins"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Plugins"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMain.ResumeLayout(False)
        CType(Me.pagePlugins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagePlugins.ResumeLayout(False)
        CType(Me.navPlugins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPlugins.ResumeLayout(False)
        CType(Me.pageAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageTriggers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageTriggers.ResumeLayout(False)
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.listPlugins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdClose As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblInfo As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pagePlugins As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageTriggers As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents ilTriggers As System.Windows.Forms.ImageList
    Friend WithEvents navPlugins As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageAll As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents listPlugins As ComponentOwl.BetterListView.BetterListView
    Friend WithEvents BetterListViewColumnHeader2 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents BetterListViewColumnHeader4 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents BetterListViewColumnHeader5 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
End Class
