<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandLogMessage
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandLogMessage))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkEnableWEBmonitor = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.navWEBmonitor = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage2 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.picStatus = New System.Windows.Forms.PictureBox()
        Me.cmbStatus = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picMessage = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.chkEnableEventlog = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.navEventlog = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.navEventlogGroup = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbType = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSourceName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picEventlog = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkEnableFile = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtMessage = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.navFile = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.chkCreateNew = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.cmdBrowseDestination = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOutputfile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFile = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navWEBmonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navWEBmonitor.SuspendLayout()
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage2.SuspendLayout()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navEventlog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navEventlog.SuspendLayout()
        CType(Me.navEventlogGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navEventlogGroup.SuspendLayout()
        CType(Me.cmbType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEventlog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navFile.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.picFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.chkEnableWEBmonitor)
        Me.KryptonPanel.Controls.Add(Me.navWEBmonitor)
        Me.KryptonPanel.Controls.Add(Me.picMessage)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.chkEnableEventlog)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.navEventlog)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.chkEnableFile)
        Me.KryptonPanel.Controls.Add(Me.txtMessage)
        Me.KryptonPanel.Controls.Add(Me.navFile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(412, 368)
        Me.KryptonPanel.TabIndex = 0
        '
        'chkEnableWEBmonitor
        '
        Me.chkEnableWEBmonitor.Location = New System.Drawing.Point(31, 251)
        Me.chkEnableWEBmonitor.Name = "chkEnableWEBmonitor"
        Me.chkEnableWEBmonitor.Size = New System.Drawing.Size(67, 20)
        Me.chkEnableWEBmonitor.TabIndex = 9
        Me.chkEnableWEBmonitor.Values.Text = "Enabled"
        '
        'navWEBmonitor
        '
        Me.navWEBmonitor.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navWEBmonitor.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navWEBmonitor.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navWEBmonitor.Enabled = False
        Me.navWEBmonitor.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.navWEBmonitor.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navWEBmonitor.Header.HeaderVisibleSecondary = False
        Me.navWEBmonitor.Location = New System.Drawing.Point(29, 250)
        Me.navWEBmonitor.Name = "navWEBmonitor"
        Me.navWEBmonitor.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navWEBmonitor.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage2})
        Me.navWEBmonitor.SelectedIndex = 0
        Me.navWEBmonitor.Size = New System.Drawing.Size(371, 66)
        Me.navWEBmonitor.TabIndex = 96
        Me.navWEBmonitor.Text = "KryptonNavigator1"
        '
        'KryptonPage2
        '
        Me.KryptonPage2.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage2.Controls.Add(Me.picStatus)
        Me.KryptonPage2.Controls.Add(Me.cmbStatus)
        Me.KryptonPage2.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPage2.Flags = 65534
        Me.KryptonPage2.LastVisibleSet = True
        Me.KryptonPage2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage2.Name = "KryptonPage2"
        Me.KryptonPage2.Size = New System.Drawing.Size(367, 50)
        Me.KryptonPage2.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.KryptonPage2.Text = "KryptonPage2"
        Me.KryptonPage2.TextTitle = "Write Message to WEB Monitor"
        Me.KryptonPage2.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage2.UniqueName = "88C641C878F64BF9F88B120A50291777"
        '
        'picStatus
        '
        Me.picStatus.BackColor = System.Drawing.Color.Transparent
        Me.picStatus.Image = My.Resources.Resources.pin_blue
        Me.picStatus.Location = New System.Drawing.Point(125, 15)
        Me.picStatus.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.Size = New System.Drawing.Size(16, 16)
        Me.picStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStatus.TabIndex = 92
        Me.picStatus.TabStop = False
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownWidth = 212
        Me.cmbStatus.Items.AddRange(New Object() {"Ok", "Warning", "Error"})
        Me.cmbStatus.Location = New System.Drawing.Point(147, 12)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(212, 21)
        Me.cmbStatus.TabIndex = 10
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(19, 12)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(103, 20)
        Me.KryptonLabel5.TabIndex = 90
        Me.KryptonLabel5.Values.Text = "Log Message as :"
        '
        'picMessage
        '
        Me.picMessage.BackColor = System.Drawing.Color.Transparent
        Me.picMessage.Image = My.Resources.Resources.pin_blue
        Me.picMessage.Location = New System.Drawing.Point(7, 33)
        Me.picMessage.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMessage.Name = "picMessage"
        Me.picMessage.Size = New System.Drawing.Size(16, 16)
        Me.picMessage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMessage.TabIndex = 88
        Me.picMessage.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.document_text_view1
        Me.PictureBox1.Location = New System.Drawing.Point(48, 324)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 95
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.document_text_view
        Me.picIcon.Location = New System.Drawing.Point(10, 324)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 73
        Me.picIcon.TabStop = False
        '
        'chkEnableEventlog
        '
        Me.chkEnableEventlog.Location = New System.Drawing.Point(31, 164)
        Me.chkEnableEventlog.Name = "chkEnableEventlog"
        Me.chkEnableEventlog.Size = New System.Drawing.Size(67, 20)
        Me.chkEnableEventlog.TabIndex = 6
        Me.chkEnableEventlog.Values.Text = "Enabled"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 331)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(235, 25)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Values.Text = "&Ok"
        '
        'navEventlog
        '
        Me.navEventlog.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navEventlog.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navEventlog.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navEventlog.Enabled = False
        Me.navEventlog.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.navEventlog.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navEventlog.Header.HeaderVisibleSecondary = False
        Me.navEventlog.Location = New System.Drawing.Point(29, 163)
        Me.navEventlog.Name = "navEventlog"
        Me.navEventlog.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navEventlog.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.navEventlogGroup})
        Me.navEventlog.SelectedIndex = 0
        Me.navEventlog.Size = New System.Drawing.Size(371, 81)
        Me.navEventlog.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navEventlog.TabIndex = 93
        Me.navEventlog.Text = "KryptonNavigator1"
        '
        'navEventlogGroup
        '
        Me.navEventlogGroup.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.navEventlogGroup.Controls.Add(Me.KryptonLabel4)
        Me.navEventlogGroup.Controls.Add(Me.cmbType)
        Me.navEventlogGroup.Controls.Add(Me.KryptonLabel2)
        Me.navEventlogGroup.Controls.Add(Me.txtSourceName)
        Me.navEventlogGroup.Controls.Add(Me.picEventlog)
        Me.navEventlogGroup.Flags = 65535
        Me.navEventlogGroup.LastVisibleSet = True
        Me.navEventlogGroup.MinimumSize = New System.Drawing.Size(50, 50)
        Me.navEventlogGroup.Name = "navEventlogGroup"
        Me.navEventlogGroup.Size = New System.Drawing.Size(367, 57)
        Me.navEventlogGroup.Text = "KryptonPage2"
        Me.navEventlogGroup.TextTitle = "Write Message to Eventlog"
        Me.navEventlogGroup.ToolTipTitle = "Page ToolTip"
        Me.navEventlogGroup.UniqueName = "D69E83260272451BD69E83260272451B"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(255, 5)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(43, 20)
        Me.KryptonLabel4.TabIndex = 91
        Me.KryptonLabel4.Values.Text = "Type :"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.DropDownWidth = 99
        Me.cmbType.Items.AddRange(New Object() {"Normal", "Warning", "Error"})
        Me.cmbType.Location = New System.Drawing.Point(260, 27)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(99, 21)
        Me.cmbType.TabIndex = 8
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(23, 5)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(90, 20)
        Me.KryptonLabel2.TabIndex = 89
        Me.KryptonLabel2.Values.Text = "Source Name :"
        '
        'txtSourceName
        '
        Me.txtSourceName.Location = New System.Drawing.Point(27, 27)
        Me.txtSourceName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSourceName.Name = "txtSourceName"
        Me.txtSourceName.Size = New System.Drawing.Size(227, 20)
        Me.txtSourceName.TabIndex = 7
        '
        'picEventlog
        '
        Me.picEventlog.BackColor = System.Drawing.Color.Transparent
        Me.picEventlog.Image = My.Resources.Resources.pin_blue
        Me.picEventlog.Location = New System.Drawing.Point(5, 29)
        Me.picEventlog.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picEventlog.Name = "picEventlog"
        Me.picEventlog.Size = New System.Drawing.Size(16, 16)
        Me.picEventlog.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEventlog.TabIndex = 87
        Me.picEventlog.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(289, 331)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'chkEnableFile
        '
        Me.chkEnableFile.Location = New System.Drawing.Point(31, 58)
        Me.chkEnableFile.Name = "chkEnableFile"
        Me.chkEnableFile.Size = New System.Drawing.Size(67, 20)
        Me.chkEnableFile.TabIndex = 2
        Me.chkEnableFile.Values.Text = "Enabled"
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(29, 31)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(371, 20)
        Me.txtMessage.TabIndex = 1
        '
        'navFile
        '
        Me.navFile.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.navFile.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navFile.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navFile.Enabled = False
        Me.navFile.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.ButtonStandalone
        Me.navFile.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navFile.Header.HeaderVisibleSecondary = False
        Me.navFile.Location = New System.Drawing.Point(29, 57)
        Me.navFile.Name = "navFile"
        Me.navFile.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navFile.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navFile.SelectedIndex = 0
        Me.navFile.Size = New System.Drawing.Size(371, 100)
        Me.navFile.StateCommon.HeaderGroup.HeaderPrimary.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Far
        Me.navFile.TabIndex = 91
        Me.navFile.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.chkCreateNew)
        Me.KryptonPage1.Controls.Add(Me.cmdBrowseDestination)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPage1.Controls.Add(Me.txtOutputfile)
        Me.KryptonPage1.Controls.Add(Me.picFile)
        Me.KryptonPage1.Flags = 65535
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(367, 76)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Write Message to File"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "D69E83260272451BD69E83260272451B"
        '
        'chkCreateNew
        '
        Me.chkCreateNew.Location = New System.Drawing.Point(27, 53)
        Me.chkCreateNew.Name = "chkCreateNew"
        Me.chkCreateNew.Size = New System.Drawing.Size(109, 20)
        Me.chkCreateNew.TabIndex = 5
        Me.chkCreateNew.Values.Text = "Create New File"
        '
        'cmdBrowseDestination
        '
        Me.cmdBrowseDestination.AutoSize = True
        Me.cmdBrowseDestination.Location = New System.Drawing.Point(334, 23)
        Me.cmdBrowseDestination.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseDestination.Name = "cmdBrowseDestination"
        Me.cmdBrowseDestination.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseDestination.TabIndex = 4
        Me.cmdBrowseDestination.Values.Image = CType(resources.GetObject("cmdBrowseDestination.Values.Image"), System.Drawing.Image)
        Me.cmdBrowseDestination.Values.Text = ""
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(23, 5)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(72, 20)
        Me.KryptonLabel3.TabIndex = 94
        Me.KryptonLabel3.Values.Text = "Outputfile :"
        '
        'txtOutputfile
        '
        Me.txtOutputfile.Location = New System.Drawing.Point(27, 27)
        Me.txtOutputfile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutputfile.Name = "txtOutputfile"
        Me.txtOutputfile.Size = New System.Drawing.Size(301, 20)
        Me.txtOutputfile.TabIndex = 3
        '
        'picFile
        '
        Me.picFile.BackColor = System.Drawing.Color.Transparent
        Me.picFile.Image = My.Resources.Resources.pin_blue
        Me.picFile.Location = New System.Drawing.Point(5, 29)
        Me.picFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFile.Name = "picFile"
        Me.picFile.Size = New System.Drawing.Size(16, 16)
        Me.picFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFile.TabIndex = 92
        Me.picFile.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(25, 9)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(65, 20)
        Me.KryptonLabel1.TabIndex = 90
        Me.KryptonLabel1.Values.Text = "Message :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandLogMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(412, 368)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandLogMessage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LogMessage Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navWEBmonitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navWEBmonitor.ResumeLayout(False)
        CType(Me.KryptonPage2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage2.ResumeLayout(False)
        Me.KryptonPage2.PerformLayout()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navEventlog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navEventlog.ResumeLayout(False)
        CType(Me.navEventlogGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navEventlogGroup.ResumeLayout(False)
        Me.navEventlogGroup.PerformLayout()
        CType(Me.cmbType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEventlog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navFile.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.picFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMessage As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picMessage As System.Windows.Forms.PictureBox
    Friend WithEvents navFile As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkEnableFile As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSourceName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picEventlog As System.Windows.Forms.PictureBox
    Friend WithEvents navEventlog As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents navEventlogGroup As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkEnableEventlog As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkCreateNew As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmdBrowseDestination As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputfile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFile As System.Windows.Forms.PictureBox
    Friend WithEvents cmbType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents SaveFileDialog As SaveFileDialog
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents navWEBmonitor As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents picStatus As PictureBox
    Friend WithEvents cmbStatus As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkEnableWEBmonitor As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
End Class
