<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabLicensePack = New System.Windows.Forms.TabPage()
        Me.cmdUnselectAll = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdSelectAll = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOpenLicensePack = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdInstallLicensePack = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lvLicenses = New System.Windows.Forms.ListView()
        Me.colName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tabInstalled = New System.Windows.Forms.TabPage()
        Me.cmdExportLicensePack = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdRemoveLicense = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tvKeys = New System.Windows.Forms.TreeView()
        Me.fileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.fileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.KryptonManager1 = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me.components)
        Me.KryptonGroup1 = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.sbStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.lblPrimary = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblType = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblComputername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblVersion = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblTitel = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.Label4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.Label6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.Label3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.Label2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.Label1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.tabMain.SuspendLayout()
        Me.tabLicensePack.SuspendLayout()
        Me.tabInstalled.SuspendLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroup1.Panel.SuspendLayout()
        Me.KryptonGroup1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabLicensePack)
        Me.tabMain.Controls.Add(Me.tabInstalled)
        Me.tabMain.ImageList = Me.ImageList1
        Me.tabMain.Location = New System.Drawing.Point(5, 208)
        Me.tabMain.Margin = New System.Windows.Forms.Padding(5)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(472, 389)
        Me.tabMain.TabIndex = 1
        '
        'tabLicensePack
        '
        Me.tabLicensePack.Controls.Add(Me.cmdUnselectAll)
        Me.tabLicensePack.Controls.Add(Me.cmdSelectAll)
        Me.tabLicensePack.Controls.Add(Me.cmdOpenLicensePack)
        Me.tabLicensePack.Controls.Add(Me.cmdInstallLicensePack)
        Me.tabLicensePack.Controls.Add(Me.Label5)
        Me.tabLicensePack.Controls.Add(Me.lvLicenses)
        Me.tabLicensePack.ImageIndex = 1
        Me.tabLicensePack.Location = New System.Drawing.Point(4, 23)
        Me.tabLicensePack.Name = "tabLicensePack"
        Me.tabLicensePack.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tabLicensePack.Size = New System.Drawing.Size(464, 362)
        Me.tabLicensePack.TabIndex = 0
        Me.tabLicensePack.Text = "License Pack"
        Me.tabLicensePack.UseVisualStyleBackColor = True
        '
        'cmdUnselectAll
        '
        Me.cmdUnselectAll.Enabled = False
        Me.cmdUnselectAll.Location = New System.Drawing.Point(326, 332)
        Me.cmdUnselectAll.Name = "cmdUnselectAll"
        Me.cmdUnselectAll.Size = New System.Drawing.Size(75, 24)
        Me.cmdUnselectAll.TabIndex = 9
        Me.cmdUnselectAll.Values.Text = "unselect all"
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.Enabled = False
        Me.cmdSelectAll.Location = New System.Drawing.Point(326, 302)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.Size = New System.Drawing.Size(75, 24)
        Me.cmdSelectAll.TabIndex = 8
        Me.cmdSelectAll.Values.Text = "select all"
        '
        'cmdOpenLicensePack
        '
        Me.cmdOpenLicensePack.Location = New System.Drawing.Point(326, 62)
        Me.cmdOpenLicensePack.Name = "cmdOpenLicensePack"
        Me.cmdOpenLicensePack.Size = New System.Drawing.Size(125, 30)
        Me.cmdOpenLicensePack.TabIndex = 7
        Me.cmdOpenLicensePack.Values.Text = "Open License Pack"
        '
        'cmdInstallLicensePack
        '
        Me.cmdInstallLicensePack.Enabled = False
        Me.cmdInstallLicensePack.Location = New System.Drawing.Point(326, 26)
        Me.cmdInstallLicensePack.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.cmdInstallLicensePack.Name = "cmdInstallLicensePack"
        Me.cmdInstallLicensePack.Size = New System.Drawing.Size(125, 30)
        Me.cmdInstallLicensePack.TabIndex = 6
        Me.cmdInstallLicensePack.Values.Text = "Install Licenses"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Items in License Pack :"
        '
        'lvLicenses
        '
        Me.lvLicenses.CheckBoxes = True
        Me.lvLicenses.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName})
        Me.lvLicenses.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvLicenses.HideSelection = False
        Me.lvLicenses.Location = New System.Drawing.Point(6, 26)
        Me.lvLicenses.Name = "lvLicenses"
        Me.lvLicenses.Size = New System.Drawing.Size(314, 330)
        Me.lvLicenses.SmallImageList = Me.ImageList1
        Me.lvLicenses.TabIndex = 0
        Me.lvLicenses.UseCompatibleStateImageBehavior = False
        Me.lvLicenses.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Text = "Description"
        Me.colName.Width = 282
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "registry.png")
        Me.ImageList1.Images.SetKeyName(1, "key1_preferences.png")
        Me.ImageList1.Images.SetKeyName(2, "folder.png")
        Me.ImageList1.Images.SetKeyName(3, "folder_closed.png")
        Me.ImageList1.Images.SetKeyName(4, "key1.png")
        Me.ImageList1.Images.SetKeyName(5, "lock_time.png")
        '
        'tabInstalled
        '
        Me.tabInstalled.Controls.Add(Me.cmdExportLicensePack)
        Me.tabInstalled.Controls.Add(Me.cmdRemoveLicense)
        Me.tabInstalled.Controls.Add(Me.Label7)
        Me.tabInstalled.Controls.Add(Me.tvKeys)
        Me.tabInstalled.ImageIndex = 0
        Me.tabInstalled.Location = New System.Drawing.Point(4, 23)
        Me.tabInstalled.Name = "tabInstalled"
        Me.tabInstalled.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tabInstalled.Size = New System.Drawing.Size(464, 362)
        Me.tabInstalled.TabIndex = 1
        Me.tabInstalled.Text = "Installed Licenses"
        Me.tabInstalled.UseVisualStyleBackColor = True
        '
        'cmdExportLicensePack
        '
        Me.cmdExportLicensePack.Enabled = False
        Me.cmdExportLicensePack.Location = New System.Drawing.Point(326, 62)
        Me.cmdExportLicensePack.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.cmdExportLicensePack.Name = "cmdExportLicensePack"
        Me.cmdExportLicensePack.Size = New System.Drawing.Size(125, 30)
        Me.cmdExportLicensePack.TabIndex = 8
        Me.cmdExportLicensePack.Values.Text = "Export License Pack"
        '
        'cmdRemoveLicense
        '
        Me.cmdRemoveLicense.Enabled = False
        Me.cmdRemoveLicense.Location = New System.Drawing.Point(326, 26)
        Me.cmdRemoveLicense.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.cmdRemoveLicense.Name = "cmdRemoveLicense"
        Me.cmdRemoveLicense.Size = New System.Drawing.Size(125, 30)
        Me.cmdRemoveLicense.TabIndex = 7
        Me.cmdRemoveLicense.Values.Text = "Remove"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Installed License Packages :"
        '
        'tvKeys
        '
        Me.tvKeys.HideSelection = False
        Me.tvKeys.ImageIndex = 0
        Me.tvKeys.ImageList = Me.ImageList1
        Me.tvKeys.Location = New System.Drawing.Point(6, 26)
        Me.tvKeys.Name = "tvKeys"
        Me.tvKeys.SelectedImageIndex = 0
        Me.tvKeys.Size = New System.Drawing.Size(314, 330)
        Me.tvKeys.TabIndex = 0
        '
        'fileDialog
        '
        '
        'fileOpen
        '
        '
        'KryptonManager1
        '
        Me.KryptonManager1.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.ProfessionalSystem
        '
        'KryptonGroup1
        '
        Me.KryptonGroup1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonGroup1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonGroup1.Name = "KryptonGroup1"
        '
        'KryptonGroup1.Panel
        '
        Me.KryptonGroup1.Panel.Controls.Add(Me.StatusStrip1)
        Me.KryptonGroup1.Panel.Controls.Add(Me.KryptonNavigator1)
        Me.KryptonGroup1.Panel.Controls.Add(Me.tabMain)
        Me.KryptonGroup1.Size = New System.Drawing.Size(482, 625)
        Me.KryptonGroup1.TabIndex = 3
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 601)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(480, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sbStatus
        '
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.Size = New System.Drawing.Size(465, 17)
        Me.sbStatus.Spring = True
        Me.sbStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(5, 5)
        Me.KryptonNavigator1.Margin = New System.Windows.Forms.Padding(5)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1, Me.KryptonPage2})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(470, 198)
        Me.KryptonNavigator1.TabIndex = 0
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.lblPrimary)
        Me.KryptonPage1.Controls.Add(Me.lblType)
        Me.KryptonPage1.Controls.Add(Me.lblComputername)
        Me.KryptonPage1.Controls.Add(Me.lblVersion)
        Me.KryptonPage1.Controls.Add(Me.lblTitel)
        Me.KryptonPage1.Controls.Add(Me.Label4)
        Me.KryptonPage1.Controls.Add(Me.Label6)
        Me.KryptonPage1.Controls.Add(Me.Label3)
        Me.KryptonPage1.Controls.Add(Me.Label2)
        Me.KryptonPage1.Controls.Add(Me.Label1)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(468, 177)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "License Package Information"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "7E23B62C7B5845597E23B62C7B584559"
        '
        'lblPrimary
        '
        Me.lblPrimary.Location = New System.Drawing.Point(240, 140)
        Me.lblPrimary.Name = "lblPrimary"
        Me.lblPrimary.ReadOnly = True
        Me.lblPrimary.Size = New System.Drawing.Size(214, 20)
        Me.lblPrimary.TabIndex = 14
        Me.lblPrimary.Visible = False
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(240, 35)
        Me.lblType.Name = "lblType"
        Me.lblType.ReadOnly = True
        Me.lblType.Size = New System.Drawing.Size(214, 20)
        Me.lblType.TabIndex = 13
        '
        'lblComputername
        '
        Me.lblComputername.Location = New System.Drawing.Point(14, 140)
        Me.lblComputername.Name = "lblComputername"
        Me.lblComputername.ReadOnly = True
        Me.lblComputername.Size = New System.Drawing.Size(214, 20)
        Me.lblComputername.TabIndex = 12
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(14, 86)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.ReadOnly = True
        Me.lblVersion.Size = New System.Drawing.Size(214, 20)
        Me.lblVersion.TabIndex = 11
        '
        'lblTitel
        '
        Me.lblTitel.Location = New System.Drawing.Point(14, 35)
        Me.lblTitel.Name = "lblTitel"
        Me.lblTitel.ReadOnly = True
        Me.lblTitel.Size = New System.Drawing.Size(214, 20)
        Me.lblTitel.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.Label4.Location = New System.Drawing.Point(235, 115)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 26)
        Me.Label4.TabIndex = 7
        Me.Label4.Values.Text = "Primary :"
        '
        'Label6
        '
        Me.Label6.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.Label6.Location = New System.Drawing.Point(235, 10)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 26)
        Me.Label6.TabIndex = 6
        Me.Label6.Values.Text = "Type :"
        '
        'Label3
        '
        Me.Label3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.Label3.Location = New System.Drawing.Point(10, 115)
        Me.Label3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 26)
        Me.Label3.TabIndex = 2
        Me.Label3.Values.Text = "Computername :"
        '
        'Label2
        '
        Me.Label2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.Label2.Location = New System.Drawing.Point(10, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Values.Text = "Version :"
        '
        'Label1
        '
        Me.Label1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.GroupBoxCaption
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Values.Text = "Title :"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Flags = 65535
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(100, 100)
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "29C8C14658534B5529C8C14658534B55"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(482, 625)
        Me.Controls.Add(Me.KryptonGroup1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Obterel License Manager"
        Me.tabMain.ResumeLayout(False)
        Me.tabLicensePack.ResumeLayout(False)
        Me.tabLicensePack.PerformLayout()
        Me.tabInstalled.ResumeLayout(False)
        Me.tabInstalled.PerformLayout()
        CType(Me.KryptonGroup1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.Panel.ResumeLayout(False)
        Me.KryptonGroup1.Panel.PerformLayout()
        CType(Me.KryptonGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroup1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabLicensePack As System.Windows.Forms.TabPage
    Friend WithEvents tabInstalled As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lvLicenses As System.Windows.Forms.ListView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tvKeys As System.Windows.Forms.TreeView
    Friend WithEvents fileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents fileOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents KryptonManager1 As ComponentFactory.Krypton.Toolkit.KryptonManager
    Friend WithEvents KryptonGroup1 As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents Label4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents Label6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents Label3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents Label2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents Label1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblPrimary As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblType As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblComputername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblVersion As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblTitel As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents sbStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdInstallLicensePack As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOpenLicensePack As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdRemoveLicense As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdExportLicensePack As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdSelectAll As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdUnselectAll As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
