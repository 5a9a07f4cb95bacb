<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.listResults = New ComponentOwl.BetterListView.BetterListView()
        Me.BetterListViewColumnHeader4 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.BetterListViewColumnHeader5 = New ComponentOwl.BetterListView.BetterListViewColumnHeader()
        Me.cmSearch = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmOpenFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelLogging = New System.Windows.Forms.Panel()
        Me.myHTML = New TheArtOfDev.HtmlRenderer.WinForms.HtmlPanel()
        Me.optLogging = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optConfiguration = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdFindAll = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdClear = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtSearch = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblHeader = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdREfilter = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkMatchCase = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdFind = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdClose = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.stLabel = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.listResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmSearch.SuspendLayout()
        Me.panelLogging.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.listResults)
        Me.KryptonPanel.Controls.Add(Me.panelLogging)
        Me.KryptonPanel.Controls.Add(Me.optLogging)
        Me.KryptonPanel.Controls.Add(Me.optConfiguration)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.cmdFindAll)
        Me.KryptonPanel.Controls.Add(Me.cmdClear)
        Me.KryptonPanel.Controls.Add(Me.txtSearch)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.lblHeader)
        Me.KryptonPanel.Controls.Add(Me.cmdREfilter)
        Me.KryptonPanel.Controls.Add(Me.chkMatchCase)
        Me.KryptonPanel.Controls.Add(Me.cmdFind)
        Me.KryptonPanel.Controls.Add(Me.cmdClose)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(653, 564)
        Me.KryptonPanel.TabIndex = 0
        '
        'listResults
        '
        Me.listResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listResults.Columns.Add(Me.BetterListViewColumnHeader4)
        Me.listResults.Columns.Add(Me.BetterListViewColumnHeader5)
        Me.listResults.ContextMenuStrip = Me.cmSearch
        Me.listResults.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listResults.FontGroups = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listResults.GridLines = ComponentOwl.BetterListView.BetterListViewGridLines.Grid
        Me.listResults.HideSelectionMode = ComponentOwl.BetterListView.BetterListViewHideSelectionMode.KeepSelection
        Me.listResults.HScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.Hide
        Me.listResults.Location = New System.Drawing.Point(12, 221)
        Me.listResults.MultiSelect = False
        Me.listResults.Name = "listResults"
        Me.listResults.Size = New System.Drawing.Size(629, 287)
        Me.listResults.TabIndex = 5
        Me.listResults.VScrollBarDisplayMode = ComponentOwl.BetterListView.BetterListViewScrollBarDisplayMode.ShowIfNeeded
        '
        'BetterListViewColumnHeader4
        '
        Me.BetterListViewColumnHeader4.Name = "BetterListViewColumnHeader4"
        Me.BetterListViewColumnHeader4.Text = "Description"
        Me.BetterListViewColumnHeader4.Width = 230
        '
        'BetterListViewColumnHeader5
        '
        Me.BetterListViewColumnHeader5.Name = "BetterListViewColumnHeader5"
        Me.BetterListViewColumnHeader5.Text = "Info"
        Me.BetterListViewColumnHeader5.Width = 375
        '
        'cmSearch
        '
        Me.cmSearch.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmOpenFile})
        Me.cmSearch.Name = "ContextMenuStrip1"
        Me.cmSearch.Size = New System.Drawing.Size(181, 26)
        '
        'cmOpenFile
        '
        Me.cmOpenFile.Name = "cmOpenFile"
        Me.cmOpenFile.Size = New System.Drawing.Size(180, 22)
        Me.cmOpenFile.Text = "Open Configuration"
        '
        'panelLogging
        '
        Me.panelLogging.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelLogging.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelLogging.Controls.Add(Me.myHTML)
        Me.panelLogging.Location = New System.Drawing.Point(12, 221)
        Me.panelLogging.Name = "panelLogging"
        Me.panelLogging.Size = New System.Drawing.Size(629, 287)
        Me.panelLogging.TabIndex = 65
        '
        'myHTML
        '
        Me.myHTML.AutoScroll = True
        Me.myHTML.BackColor = System.Drawing.SystemColors.Window
        Me.myHTML.BaseStylesheet = Nothing
        Me.myHTML.Cursor = System.Windows.Forms.Cursors.Default
        Me.myHTML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.myHTML.Location = New System.Drawing.Point(0, 0)
        Me.myHTML.Name = "myHTML"
        Me.myHTML.Size = New System.Drawing.Size(627, 285)
        Me.myHTML.TabIndex = 2
        Me.myHTML.Text = Nothing
        '
        'optLogging
        '
        Me.optLogging.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.optLogging.Location = New System.Drawing.Point(307, 47)
        Me.optLogging.Name = "optLogging"
        Me.optLogging.Size = New System.Drawing.Size(96, 29)
        Me.optLogging.TabIndex = 64
        Me.optLogging.Values.Text = "Logging"
        '
        'optConfiguration
        '
        Me.optConfiguration.Checked = True
        Me.optConfiguration.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.optConfiguration.Location = New System.Drawing.Point(154, 47)
        Me.optConfiguration.Name = "optConfiguration"
        Me.optConfiguration.Size = New System.Drawing.Size(146, 29)
        Me.optConfiguration.TabIndex = 63
        Me.optConfiguration.Values.Text = "Configuration"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel2.Location = New System.Drawing.Point(41, 47)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(102, 29)
        Me.KryptonLabel2.TabIndex = 62
        Me.KryptonLabel2.Values.Text = "Search in :"
        '
        'cmdFindAll
        '
        Me.cmdFindAll.Location = New System.Drawing.Point(158, 138)
        Me.cmdFindAll.Name = "cmdFindAll"
        Me.cmdFindAll.Size = New System.Drawing.Size(170, 32)
        Me.cmdFindAll.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdFindAll.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, -1, -1)
        Me.cmdFindAll.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFindAll.TabIndex = 61
        Me.cmdFindAll.Values.Image = CType(resources.GetObject("cmdFindAll.Values.Image"), System.Drawing.Image)
        Me.cmdFindAll.Values.Text = "Search &All Daemons"
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.Location = New System.Drawing.Point(530, 12)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(111, 32)
        Me.cmdClear.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdClear.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, -1, -1)
        Me.cmdClear.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.TabIndex = 60
        Me.cmdClear.Values.Image = CType(resources.GetObject("cmdClear.Values.Image"), System.Drawing.Image)
        Me.cmdClear.Values.Text = "&Clear"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(41, 107)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(405, 27)
        Me.txtSearch.StateCommon.Content.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.TabIndex = 0
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel3.Location = New System.Drawing.Point(12, 186)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(75, 29)
        Me.KryptonLabel3.TabIndex = 59
        Me.KryptonLabel3.Values.Text = "Results"
        '
        'lblHeader
        '
        Me.lblHeader.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.lblHeader.Location = New System.Drawing.Point(12, 12)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(114, 29)
        Me.lblHeader.TabIndex = 58
        Me.lblHeader.Values.Text = "Search Title"
        '
        'cmdREfilter
        '
        Me.cmdREfilter.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Form
        Me.cmdREfilter.Location = New System.Drawing.Point(452, 105)
        Me.cmdREfilter.Margin = New System.Windows.Forms.Padding(3, 3, 5, 3)
        Me.cmdREfilter.Name = "cmdREfilter"
        Me.cmdREfilter.Size = New System.Drawing.Size(30, 28)
        Me.cmdREfilter.TabIndex = 1
        Me.cmdREfilter.Values.Image = CType(resources.GetObject("cmdREfilter.Values.Image"), System.Drawing.Image)
        Me.cmdREfilter.Values.Text = ""
        '
        'chkMatchCase
        '
        Me.chkMatchCase.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.chkMatchCase.Location = New System.Drawing.Point(354, 138)
        Me.chkMatchCase.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.chkMatchCase.Name = "chkMatchCase"
        Me.chkMatchCase.Size = New System.Drawing.Size(92, 26)
        Me.chkMatchCase.TabIndex = 3
        Me.chkMatchCase.Values.Text = "Match Case"
        '
        'cmdFind
        '
        Me.cmdFind.Location = New System.Drawing.Point(41, 138)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(111, 32)
        Me.cmdFind.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdFind.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, -1, -1)
        Me.cmdFind.StateCommon.Content.ShortText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFind.TabIndex = 4
        Me.cmdFind.Values.Image = CType(resources.GetObject("cmdFind.Values.Image"), System.Drawing.Image)
        Me.cmdFind.Values.Text = "&Search"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(3, 514)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(647, 25)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Values.Text = "&Close"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(37, 86)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(201, 20)
        Me.KryptonLabel1.TabIndex = 0
        Me.KryptonLabel1.Values.Text = "Search String (regular-expression) :"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 542)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(653, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'stLabel
        '
        Me.stLabel.Name = "stLabel"
        Me.stLabel.Size = New System.Drawing.Size(638, 17)
        Me.stLabel.Spring = True
        Me.stLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(653, 564)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSearch"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.listResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmSearch.ResumeLayout(False)
        Me.panelLogging.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdClose As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdFind As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents stLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkMatchCase As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmSearch As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmOpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdREfilter As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblHeader As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents listResults As ComponentOwl.BetterListView.BetterListView
    Friend WithEvents BetterListViewColumnHeader4 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents BetterListViewColumnHeader5 As ComponentOwl.BetterListView.BetterListViewColumnHeader
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSearch As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdClear As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdFindAll As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents optLogging As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optConfiguration As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents panelLogging As System.Windows.Forms.Panel
    Friend WithEvents myHTML As TheArtOfDev.HtmlRenderer.WinForms.HtmlPanel
End Class
