<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandSharePointEdit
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
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtListName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picListName = New System.Windows.Forms.PictureBox()
        Me.navMetadata = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.gridMetadata = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFieldName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOperation = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtBaseURL = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picBaseURL = New System.Windows.Forms.PictureBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.optOnline = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optNetwork = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.panelLogin = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.optDefault = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picListName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navMetadata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navMetadata.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.gridMetadata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBaseURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.panelLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLogin.SuspendLayout()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtListName)
        Me.KryptonPanel.Controls.Add(Me.picListName)
        Me.KryptonPanel.Controls.Add(Me.navMetadata)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtBaseURL)
        Me.KryptonPanel.Controls.Add(Me.picBaseURL)
        Me.KryptonPanel.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.KryptonPanel.Size = New System.Drawing.Size(559, 554)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(26, 60)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel1.TabIndex = 168
        Me.KryptonLabel1.Values.Text = "List Name :"
        '
        'txtListName
        '
        Me.txtListName.Location = New System.Drawing.Point(30, 82)
        Me.txtListName.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtListName.Name = "txtListName"
        Me.txtListName.Size = New System.Drawing.Size(516, 20)
        Me.txtListName.TabIndex = 1
        '
        'picListName
        '
        Me.picListName.BackColor = System.Drawing.Color.Transparent
        Me.picListName.Image = My.Resources.Resources.pin_blue
        Me.picListName.Location = New System.Drawing.Point(8, 84)
        Me.picListName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picListName.Name = "picListName"
        Me.picListName.Size = New System.Drawing.Size(16, 16)
        Me.picListName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picListName.TabIndex = 167
        Me.picListName.TabStop = False
        '
        'navMetadata
        '
        Me.navMetadata.AllowPageReorder = False
        Me.navMetadata.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.Never
        Me.navMetadata.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.navMetadata.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.navMetadata.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.navMetadata.Header.HeaderVisibleSecondary = False
        Me.navMetadata.Location = New System.Drawing.Point(30, 257)
        Me.navMetadata.Name = "navMetadata"
        Me.navMetadata.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.navMetadata.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.navMetadata.SelectedIndex = 0
        Me.navMetadata.Size = New System.Drawing.Size(517, 245)
        Me.navMetadata.TabIndex = 165
        Me.navMetadata.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.gridMetadata)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(515, 222)
        Me.KryptonPage1.Text = "Metadata"
        Me.KryptonPage1.TextTitle = "Metadata"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "AAC54A71E79144572290D28AAB548AF2"
        '
        'gridMetadata
        '
        Me.gridMetadata.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemID, Me.colFieldName, Me.colValue, Me.colOperation})
        Me.gridMetadata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMetadata.Location = New System.Drawing.Point(0, 0)
        Me.gridMetadata.Name = "gridMetadata"
        Me.gridMetadata.Size = New System.Drawing.Size(515, 222)
        Me.gridMetadata.TabIndex = 10
        '
        'colItemID
        '
        Me.colItemID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colItemID.HeaderText = "Item ID"
        Me.colItemID.MinimumWidth = 75
        Me.colItemID.Name = "colItemID"
        Me.colItemID.Width = 75
        '
        'colFieldName
        '
        Me.colFieldName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colFieldName.HeaderText = "Field Name"
        Me.colFieldName.MinimumWidth = 150
        Me.colFieldName.Name = "colFieldName"
        Me.colFieldName.Width = 150
        '
        'colValue
        '
        Me.colValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colValue.HeaderText = "Value"
        Me.colValue.MinimumWidth = 150
        Me.colValue.Name = "colValue"
        '
        'colOperation
        '
        Me.colOperation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colOperation.HeaderText = "Operation"
        Me.colOperation.Items.AddRange(New Object() {"Update", "Delete", "New"})
        Me.colOperation.MinimumWidth = 75
        Me.colOperation.Name = "colOperation"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(26, 12)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(200, 20)
        Me.KryptonLabel2.TabIndex = 164
        Me.KryptonLabel2.Values.Text = "SharePoint Webservices Base URL :"
        '
        'txtBaseURL
        '
        Me.txtBaseURL.Location = New System.Drawing.Point(30, 34)
        Me.txtBaseURL.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtBaseURL.Name = "txtBaseURL"
        Me.txtBaseURL.Size = New System.Drawing.Size(516, 20)
        Me.txtBaseURL.TabIndex = 0
        Me.txtBaseURL.Text = "http://servername/{sitename}"
        '
        'picBaseURL
        '
        Me.picBaseURL.BackColor = System.Drawing.Color.Transparent
        Me.picBaseURL.Image = My.Resources.Resources.pin_blue
        Me.picBaseURL.Location = New System.Drawing.Point(8, 36)
        Me.picBaseURL.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBaseURL.Name = "picBaseURL"
        Me.picBaseURL.Size = New System.Drawing.Size(16, 16)
        Me.picBaseURL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBaseURL.TabIndex = 163
        Me.picBaseURL.TabStop = False
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.CaptionStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonGroupBox1.GroupBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(30, 108)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optOnline)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optNetwork)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.panelLogin)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.optDefault)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(307, 143)
        Me.KryptonGroupBox1.TabIndex = 161
        Me.KryptonGroupBox1.Values.Heading = "Credentials"
        '
        'optOnline
        '
        Me.optOnline.Location = New System.Drawing.Point(10, 56)
        Me.optOnline.Name = "optOnline"
        Me.optOnline.Size = New System.Drawing.Size(58, 20)
        Me.optOnline.TabIndex = 6
        Me.optOnline.Values.Text = "Online"
        '
        'optNetwork
        '
        Me.optNetwork.Location = New System.Drawing.Point(10, 30)
        Me.optNetwork.Name = "optNetwork"
        Me.optNetwork.Size = New System.Drawing.Size(53, 20)
        Me.optNetwork.TabIndex = 5
        Me.optNetwork.Values.Text = "Login"
        '
        'panelLogin
        '
        Me.panelLogin.Controls.Add(Me.KryptonLabel7)
        Me.panelLogin.Controls.Add(Me.txtDomain)
        Me.panelLogin.Controls.Add(Me.picDomain)
        Me.panelLogin.Controls.Add(Me.KryptonLabel4)
        Me.panelLogin.Controls.Add(Me.KryptonLabel5)
        Me.panelLogin.Controls.Add(Me.picUsername)
        Me.panelLogin.Controls.Add(Me.txtPassword)
        Me.panelLogin.Controls.Add(Me.txtUsername)
        Me.panelLogin.Controls.Add(Me.picPassword)
        Me.panelLogin.Enabled = False
        Me.panelLogin.Location = New System.Drawing.Point(67, 26)
        Me.panelLogin.Name = "panelLogin"
        Me.panelLogin.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.panelLogin.Size = New System.Drawing.Size(230, 86)
        Me.panelLogin.TabIndex = 3
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(20, 56)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel7.TabIndex = 144
        Me.KryptonLabel7.Values.Text = "Domain :"
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(104, 56)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(120, 20)
        Me.txtDomain.TabIndex = 9
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = My.Resources.Resources.pin_blue
        Me.picDomain.Location = New System.Drawing.Point(82, 58)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 143
        Me.picDomain.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(11, 30)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel4.TabIndex = 141
        Me.KryptonLabel4.Values.Text = "Password :"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(8, 4)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel5.TabIndex = 138
        Me.KryptonLabel5.Values.Text = "Username :"
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_blue
        Me.picUsername.Location = New System.Drawing.Point(82, 6)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 137
        Me.picUsername.TabStop = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(104, 30)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(120, 20)
        Me.txtPassword.TabIndex = 8
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(104, 4)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(120, 20)
        Me.txtUsername.TabIndex = 7
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_blue
        Me.picPassword.Location = New System.Drawing.Point(82, 32)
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
        Me.optDefault.TabIndex = 4
        Me.optDefault.Values.Text = "Default Network"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_SharePointEdit
        Me.PictureBox1.Location = New System.Drawing.Point(48, 510)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 159
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(436, 517)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(48, 517)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(381, 25)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Values.Text = "&Ok"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_SharePointEdit
        Me.picIcon.Location = New System.Drawing.Point(12, 510)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 158
        Me.picIcon.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandSharePointEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 554)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandSharePointEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SharePointEdit Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picListName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navMetadata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navMetadata.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        CType(Me.gridMetadata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBaseURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        Me.KryptonGroupBox1.Panel.PerformLayout()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.panelLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLogin.ResumeLayout(False)
        Me.panelLogin.PerformLayout()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents optNetwork As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents panelLogin As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDomain As PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUsername As PictureBox
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents optDefault As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBaseURL As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picBaseURL As PictureBox
    Friend WithEvents navMetadata As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents gridMetadata As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtListName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picListName As PictureBox
    Friend WithEvents colItemID As DataGridViewTextBoxColumn
    Friend WithEvents colFieldName As DataGridViewTextBoxColumn
    Friend WithEvents colValue As DataGridViewTextBoxColumn
    Friend WithEvents colOperation As DataGridViewComboBoxColumn
    Friend WithEvents optOnline As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
End Class
