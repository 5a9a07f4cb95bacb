<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandMSreport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.navParameters = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridParameters = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colName = New ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn()
        Me.colValue = New ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn()
        Me.cmdRefreshFormat = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picFormat = New System.Windows.Forms.PictureBox()
        Me.cmbFormat = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.optNetwork = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panelLogin = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.optDefault = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picOutputFile = New System.Windows.Forms.PictureBox()
        Me.txtOutputFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdBrowseOutput = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picReportPath = New System.Windows.Forms.PictureBox()
        Me.txtReportPath = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picServerURL = New System.Windows.Forms.PictureBox()
        Me.txtServerURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.navParameters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navParameters.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.gridParameters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.panelLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLogin.SuspendLayout()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutputFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReportPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServerURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.navParameters)
        Me.KryptonPanel.Controls.Add(Me.cmdRefreshFormat)
        Me.KryptonPanel.Controls.Add(Me.picFormat)
        Me.KryptonPanel.Controls.Add(Me.cmbFormat)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.picOutputFile)
        Me.KryptonPanel.Controls.Add(Me.txtOutputFile)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseOutput)
        Me.KryptonPanel.Controls.Add(Me.picReportPath)
        Me.KryptonPanel.Controls.Add(Me.txtReportPath)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.picServerURL)
        Me.KryptonPanel.Controls.Add(Me.txtServerURL)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(493, 567)
        Me.KryptonPanel.TabIndex = 0
        '
        'navParameters
        '
        Me.navParameters.AllowPageReorder = False
        Me.navParameters.Button.ButtonDisplayLogic = CType(0, ComponentFactory.Krypton.Navigator.ButtonDisplayLogic)
        Me.navParameters.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navParameters.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navParameters.Header.HeaderStylePrimary = CType(1, ComponentFactory.Krypton.Toolkit.HeaderStyle)
        Me.navParameters.Header.HeaderVisibleSecondary = False
        Me.navParameters.Location = New System.Drawing.Point(31, 324)
        Me.navParameters.Name = "navParameters"
        Me.navParameters.NavigatorMode = CType(15, ComponentFactory.Krypton.Navigator.NavigatorMode)
        Me.navParameters.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navParameters.SelectedIndex = 0
        Me.navParameters.Size = New System.Drawing.Size(450, 193)
        Me.navParameters.TabIndex = 209
        Me.navParameters.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.gridParameters)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(448, 170)
        Me.KryptonPage1.Text = "Parameters"
        Me.KryptonPage1.TextTitle = "Parameters"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "AAC54A71E79144572290D28AAB548AF2"
        '
        'gridParameters
        '
        Me.gridParameters.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colValue})
        Me.gridParameters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridParameters.Location = New System.Drawing.Point(0, 0)
        Me.gridParameters.Name = "gridParameters"
        Me.gridParameters.Size = New System.Drawing.Size(448, 170)
        Me.gridParameters.TabIndex = 10
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.Width = 68
        '
        'colValue
        '
        Me.colValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colValue.HeaderText = "Value"
        Me.colValue.Name = "colValue"
        Me.colValue.Width = 339
        '
        'cmdRefreshFormat
        '
        Me.cmdRefreshFormat.AutoSize = True
        Me.cmdRefreshFormat.Location = New System.Drawing.Point(455, 294)
        Me.cmdRefreshFormat.Name = "cmdRefreshFormat"
        Me.cmdRefreshFormat.Size = New System.Drawing.Size(25, 24)
        Me.cmdRefreshFormat.TabIndex = 9
        Me.cmdRefreshFormat.Values.Image = My.Resources.Resources.refresh
        Me.cmdRefreshFormat.Values.Text = ""
        '
        'picFormat
        '
        Me.picFormat.BackColor = System.Drawing.Color.Transparent
        Me.picFormat.Image = My.Resources.Resources.pin_blue
        Me.picFormat.Location = New System.Drawing.Point(251, 299)
        Me.picFormat.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFormat.Name = "picFormat"
        Me.picFormat.Size = New System.Drawing.Size(16, 16)
        Me.picFormat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFormat.TabIndex = 208
        Me.picFormat.TabStop = False
        '
        'cmbFormat
        '
        Me.cmbFormat.DropDownWidth = 300
        Me.cmbFormat.Items.AddRange(New Object() {"PDF"})
        Me.cmbFormat.Location = New System.Drawing.Point(273, 297)
        Me.cmbFormat.Name = "cmbFormat"
        Me.cmbFormat.Size = New System.Drawing.Size(176, 21)
        Me.cmbFormat.TabIndex = 8
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(194, 297)
        Me.KryptonLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(55, 20)
        Me.KryptonLabel6.TabIndex = 207
        Me.KryptonLabel6.Values.Text = "Format :"
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonGroupBox1.GroupBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(31, 108)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optNetwork)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.panelLogin)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optDefault)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(307, 128)
        Me.KryptonGroupBox1.TabIndex = 206
        Me.KryptonGroupBox1.Values.Heading = "Credentials"
        '
        'optNetwork
        '
        Me.optNetwork.Location = New System.Drawing.Point(10, 30)
        Me.optNetwork.Name = "optNetwork"
        Me.optNetwork.Size = New System.Drawing.Size(53, 20)
        Me.optNetwork.TabIndex = 3
        Me.optNetwork.Values.Text = "Login"
        '
        'panelLogin
        '
        Me.panelLogin.Controls.Add(Me.KryptonLabel4)
        Me.panelLogin.Controls.Add(Me.KryptonLabel5)
        Me.panelLogin.Controls.Add(Me.picUsername)
        Me.panelLogin.Controls.Add(Me.txtPassword)
        Me.panelLogin.Controls.Add(Me.txtUsername)
        Me.panelLogin.Controls.Add(Me.picPassword)
        Me.panelLogin.Enabled = False
        Me.panelLogin.Location = New System.Drawing.Point(80, 26)
        Me.panelLogin.Name = "panelLogin"
        Me.panelLogin.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.panelLogin.Size = New System.Drawing.Size(220, 62)
        Me.panelLogin.TabIndex = 3
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(10, 34)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel4.TabIndex = 141
        Me.KryptonLabel4.Values.Text = "Password :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(7, 4)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel5.TabIndex = 138
        Me.KryptonLabel5.Values.Text = "Username :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(81, 6)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 137
        Me.picUsername.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(103, 34)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(113, 20)
        Me.txtPassword.TabIndex = 5
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(103, 4)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(113, 20)
        Me.txtUsername.TabIndex = 4
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(81, 36)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 140
        Me.picPassword.TabStop = False
        '
        'optDefault
        '
        Me.optDefault.Checked = True
        Me.optDefault.Location = New System.Drawing.Point(10, 4)
        Me.optDefault.Name = "optDefault"
        Me.optDefault.Size = New System.Drawing.Size(112, 20)
        Me.optDefault.TabIndex = 2
        Me.optDefault.Values.Text = "Default Network"
        '
        'picOutputFile
        '
        Me.picOutputFile.BackColor = System.Drawing.Color.Transparent
        Me.picOutputFile.Image = My.Resources.Resources.pin_blue
        Me.picOutputFile.Location = New System.Drawing.Point(9, 270)
        Me.picOutputFile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOutputFile.Name = "picOutputFile"
        Me.picOutputFile.Size = New System.Drawing.Size(16, 16)
        Me.picOutputFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutputFile.TabIndex = 204
        Me.picOutputFile.TabStop = False
        '
        'txtOutputFile
        '
        Me.txtOutputFile.Location = New System.Drawing.Point(31, 268)
        Me.txtOutputFile.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtOutputFile.Name = "txtOutputFile"
        Me.txtOutputFile.Size = New System.Drawing.Size(418, 20)
        Me.txtOutputFile.TabIndex = 6
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(26, 246)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(77, 20)
        Me.KryptonLabel3.TabIndex = 205
        Me.KryptonLabel3.Values.Text = "Output File :"
        '
        'cmdBrowseOutput
        '
        Me.cmdBrowseOutput.AutoSize = True
        Me.cmdBrowseOutput.Location = New System.Drawing.Point(455, 264)
        Me.cmdBrowseOutput.Name = "cmdBrowseOutput"
        Me.cmdBrowseOutput.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseOutput.TabIndex = 7
        Me.cmdBrowseOutput.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseOutput.Values.Text = ""
        '
        'picReportPath
        '
        Me.picReportPath.BackColor = System.Drawing.Color.Transparent
        Me.picReportPath.Image = My.Resources.Resources.pin_blue
        Me.picReportPath.Location = New System.Drawing.Point(9, 84)
        Me.picReportPath.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picReportPath.Name = "picReportPath"
        Me.picReportPath.Size = New System.Drawing.Size(16, 16)
        Me.picReportPath.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picReportPath.TabIndex = 202
        Me.picReportPath.TabStop = False
        '
        'txtReportPath
        '
        Me.txtReportPath.Location = New System.Drawing.Point(31, 82)
        Me.txtReportPath.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtReportPath.Name = "txtReportPath"
        Me.txtReportPath.Size = New System.Drawing.Size(450, 20)
        Me.txtReportPath.TabIndex = 1
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(26, 60)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(82, 20)
        Me.KryptonLabel2.TabIndex = 203
        Me.KryptonLabel2.Values.Text = "Report path :"
        '
        'picServerURL
        '
        Me.picServerURL.BackColor = System.Drawing.Color.Transparent
        Me.picServerURL.Image = My.Resources.Resources.pin_blue
        Me.picServerURL.Location = New System.Drawing.Point(9, 36)
        Me.picServerURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picServerURL.Name = "picServerURL"
        Me.picServerURL.Size = New System.Drawing.Size(16, 16)
        Me.picServerURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picServerURL.TabIndex = 200
        Me.picServerURL.TabStop = False
        '
        'txtServerURL
        '
        Me.txtServerURL.Location = New System.Drawing.Point(31, 34)
        Me.txtServerURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtServerURL.Name = "txtServerURL"
        Me.txtServerURL.Size = New System.Drawing.Size(450, 20)
        Me.txtServerURL.TabIndex = 0
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(26, 12)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(115, 20)
        Me.KryptonLabel1.TabIndex = 201
        Me.KryptonLabel1.Values.Text = "Report server URL :"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.MSreport_16
        Me.PictureBox1.Location = New System.Drawing.Point(48, 523)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 199
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(370, 530)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 530)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(315, 25)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.MSreport_32
        Me.picIcon.Location = New System.Drawing.Point(12, 523)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 198
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandMSreport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 567)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandMSreport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MSreport Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.navParameters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navParameters.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        CType(Me.gridParameters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.panelLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLogin.ResumeLayout(False)
        Me.panelLogin.PerformLayout()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutputFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReportPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServerURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents navParameters As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmdRefreshFormat As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picFormat As System.Windows.Forms.PictureBox
    Friend WithEvents cmbFormat As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optNetwork As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelLogin As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents optDefault As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents picOutputFile As System.Windows.Forms.PictureBox
    Friend WithEvents txtOutputFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmdBrowseOutput As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picReportPath As System.Windows.Forms.PictureBox
    Friend WithEvents txtReportPath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picServerURL As System.Windows.Forms.PictureBox
    Friend WithEvents txtServerURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents gridParameters As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents colName As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents colValue As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents ToolTip1 As ToolTip
End Class
