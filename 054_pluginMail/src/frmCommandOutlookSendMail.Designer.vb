<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCommandOutlookSendMail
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
        Me.KryptonNavigator1 = New ComponentFactory.Krypton.Navigator.KryptonNavigator()
        Me.KryptonPage1 = New ComponentFactory.Krypton.Navigator.KryptonPage()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbVersion = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picProfile = New System.Windows.Forms.PictureBox()
        Me.chkWait4Outlook = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblSec = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtTimeout = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picTimeout = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbOutlookProfile = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.chkReadReceipt = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picImportance = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbImportance = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdBrowseAttachments = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picRecipientName = New System.Windows.Forms.PictureBox()
        Me.txtAttachments = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtRecipientName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAttachments = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picCCaddress = New System.Windows.Forms.PictureBox()
        Me.txtMessage = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtCCaddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picMessage = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picBCCaddress = New System.Windows.Forms.PictureBox()
        Me.txtSubject = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtBCCaddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSubject = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonNavigator1.SuspendLayout()
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPage1.SuspendLayout()
        CType(Me.cmbVersion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOutlookProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImportance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbImportance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRecipientName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCCaddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBCCaddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonNavigator1)
        Me.KryptonPanel.Controls.Add(Me.chkReadReceipt)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPanel.Controls.Add(Me.picImportance)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmbImportance)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdBrowseAttachments)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonPanel.Controls.Add(Me.picRecipientName)
        Me.KryptonPanel.Controls.Add(Me.txtAttachments)
        Me.KryptonPanel.Controls.Add(Me.txtRecipientName)
        Me.KryptonPanel.Controls.Add(Me.picAttachments)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.picCCaddress)
        Me.KryptonPanel.Controls.Add(Me.txtMessage)
        Me.KryptonPanel.Controls.Add(Me.txtCCaddress)
        Me.KryptonPanel.Controls.Add(Me.picMessage)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.picBCCaddress)
        Me.KryptonPanel.Controls.Add(Me.txtSubject)
        Me.KryptonPanel.Controls.Add(Me.txtBCCaddress)
        Me.KryptonPanel.Controls.Add(Me.picSubject)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelClient
        Me.KryptonPanel.Size = New System.Drawing.Size(597, 536)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonNavigator1
        '
        Me.KryptonNavigator1.Button.ButtonDisplayLogic = ComponentFactory.Krypton.Navigator.ButtonDisplayLogic.None
        Me.KryptonNavigator1.Button.CloseButtonAction = ComponentFactory.Krypton.Navigator.CloseButtonAction.None
        Me.KryptonNavigator1.Button.CloseButtonDisplay = ComponentFactory.Krypton.Navigator.ButtonDisplay.Hide
        Me.KryptonNavigator1.Group.GroupBorderStyle = ComponentFactory.Krypton.Toolkit.PaletteBorderStyle.None
        Me.KryptonNavigator1.Header.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.KryptonNavigator1.Header.HeaderVisibleSecondary = False
        Me.KryptonNavigator1.Location = New System.Drawing.Point(142, 323)
        Me.KryptonNavigator1.Name = "KryptonNavigator1"
        Me.KryptonNavigator1.NavigatorMode = ComponentFactory.Krypton.Navigator.NavigatorMode.HeaderGroup
        Me.KryptonNavigator1.Pages.AddRange(New ComponentFactory.Krypton.Navigator.KryptonPage() {Me.KryptonPage1})
        Me.KryptonNavigator1.SelectedIndex = 0
        Me.KryptonNavigator1.Size = New System.Drawing.Size(445, 130)
        Me.KryptonNavigator1.TabIndex = 165
        Me.KryptonNavigator1.Text = "KryptonNavigator1"
        '
        'KryptonPage1
        '
        Me.KryptonPage1.AutoHiddenSlideSize = New System.Drawing.Size(200, 200)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPage1.Controls.Add(Me.cmbVersion)
        Me.KryptonPage1.Controls.Add(Me.picProfile)
        Me.KryptonPage1.Controls.Add(Me.chkWait4Outlook)
        Me.KryptonPage1.Controls.Add(Me.lblSec)
        Me.KryptonPage1.Controls.Add(Me.txtTimeout)
        Me.KryptonPage1.Controls.Add(Me.picTimeout)
        Me.KryptonPage1.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPage1.Controls.Add(Me.cmbOutlookProfile)
        Me.KryptonPage1.Flags = 65534
        Me.KryptonPage1.LastVisibleSet = True
        Me.KryptonPage1.MinimumSize = New System.Drawing.Size(50, 50)
        Me.KryptonPage1.Name = "KryptonPage1"
        Me.KryptonPage1.Size = New System.Drawing.Size(441, 106)
        Me.KryptonPage1.Text = "KryptonPage1"
        Me.KryptonPage1.TextTitle = "Outlook Setup"
        Me.KryptonPage1.ToolTipTitle = "Page ToolTip"
        Me.KryptonPage1.UniqueName = "91917F84D0DA4FB0F68C65DA553EE54D"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(156, 10)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(103, 20)
        Me.KryptonLabel5.TabIndex = 130
        Me.KryptonLabel5.Values.Text = "Outlook version :"
        '
        'cmbVersion
        '
        Me.cmbVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVersion.DropDownWidth = 226
        Me.cmbVersion.Items.AddRange(New Object() {"Outlook 2010 or earlier", "Outlook 2013", "Outlook 2016"})
        Me.cmbVersion.Location = New System.Drawing.Point(262, 10)
        Me.cmbVersion.Name = "cmbVersion"
        Me.cmbVersion.Size = New System.Drawing.Size(169, 21)
        Me.cmbVersion.TabIndex = 10
        '
        'picProfile
        '
        Me.picProfile.BackColor = System.Drawing.Color.Transparent
        Me.picProfile.Image = My.Resources.Resources.pin_blue
        Me.picProfile.Location = New System.Drawing.Point(240, 40)
        Me.picProfile.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picProfile.Name = "picProfile"
        Me.picProfile.Size = New System.Drawing.Size(16, 16)
        Me.picProfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProfile.TabIndex = 125
        Me.picProfile.TabStop = False
        '
        'chkWait4Outlook
        '
        Me.chkWait4Outlook.Location = New System.Drawing.Point(152, 71)
        Me.chkWait4Outlook.Name = "chkWait4Outlook"
        Me.chkWait4Outlook.Size = New System.Drawing.Size(161, 20)
        Me.chkWait4Outlook.TabIndex = 12
        Me.chkWait4Outlook.Values.Text = "Wait for Outlook to quit :"
        '
        'lblSec
        '
        Me.lblSec.Enabled = False
        Me.lblSec.Location = New System.Drawing.Point(405, 71)
        Me.lblSec.Name = "lblSec"
        Me.lblSec.Size = New System.Drawing.Size(31, 20)
        Me.lblSec.TabIndex = 128
        Me.lblSec.Values.Text = "sec."
        '
        'txtTimeout
        '
        Me.txtTimeout.Enabled = False
        Me.txtTimeout.Location = New System.Drawing.Point(337, 71)
        Me.txtTimeout.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(62, 20)
        Me.txtTimeout.TabIndex = 13
        Me.txtTimeout.Text = "15"
        Me.txtTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picTimeout
        '
        Me.picTimeout.BackColor = System.Drawing.Color.Transparent
        Me.picTimeout.Enabled = False
        Me.picTimeout.Image = My.Resources.Resources.pin_blue
        Me.picTimeout.Location = New System.Drawing.Point(315, 73)
        Me.picTimeout.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picTimeout.Name = "picTimeout"
        Me.picTimeout.Size = New System.Drawing.Size(16, 16)
        Me.picTimeout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTimeout.TabIndex = 127
        Me.picTimeout.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(9, 37)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(236, 20)
        Me.KryptonLabel4.TabIndex = 126
        Me.KryptonLabel4.Values.Text = "Outlook profile (leave empty for default) :"
        '
        'cmbOutlookProfile
        '
        Me.cmbOutlookProfile.DropDownWidth = 226
        Me.cmbOutlookProfile.Location = New System.Drawing.Point(262, 37)
        Me.cmbOutlookProfile.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmbOutlookProfile.Name = "cmbOutlookProfile"
        Me.cmbOutlookProfile.Size = New System.Drawing.Size(169, 21)
        Me.cmbOutlookProfile.TabIndex = 11
        '
        'chkReadReceipt
        '
        Me.chkReadReceipt.Location = New System.Drawing.Point(279, 290)
        Me.chkReadReceipt.Name = "chkReadReceipt"
        Me.chkReadReceipt.Size = New System.Drawing.Size(95, 20)
        Me.chkReadReceipt.TabIndex = 9
        Me.chkReadReceipt.Values.Text = "Read Receipt"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.il_OutlookSendMail
        Me.picIcon.Location = New System.Drawing.Point(14, 492)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 125
        Me.picIcon.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(39, 290)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel2.TabIndex = 163
        Me.KryptonLabel2.Values.Text = "Importance :"
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KryptonLabel9.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.BoldPanel
        Me.KryptonLabel9.Location = New System.Drawing.Point(164, 463)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(271, 26)
        Me.KryptonLabel9.StateCommon.ShortText.Color1 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.KryptonLabel9.StateCommon.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Center
        Me.KryptonLabel9.TabIndex = 122
        Me.KryptonLabel9.Values.Text = "Note: this plugin requires Microsoft Outlook"
        '
        'picImportance
        '
        Me.picImportance.BackColor = System.Drawing.Color.Transparent
        Me.picImportance.Image = My.Resources.Resources.pin_blue
        Me.picImportance.Location = New System.Drawing.Point(120, 292)
        Me.picImportance.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picImportance.Name = "picImportance"
        Me.picImportance.Size = New System.Drawing.Size(16, 16)
        Me.picImportance.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picImportance.TabIndex = 162
        Me.picImportance.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(52, 499)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(399, 25)
        Me.cmdOk.TabIndex = 14
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmbImportance
        '
        Me.cmbImportance.DropDownWidth = 121
        Me.cmbImportance.Items.AddRange(New Object() {"Low", "Normal", "High"})
        Me.cmbImportance.Location = New System.Drawing.Point(142, 289)
        Me.cmbImportance.Name = "cmbImportance"
        Me.cmbImportance.Size = New System.Drawing.Size(121, 21)
        Me.cmbImportance.TabIndex = 8
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(457, 499)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(130, 25)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdBrowseAttachments
        '
        Me.cmdBrowseAttachments.AutoSize = True
        Me.cmdBrowseAttachments.Location = New System.Drawing.Point(562, 259)
        Me.cmdBrowseAttachments.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdBrowseAttachments.Name = "cmdBrowseAttachments"
        Me.cmdBrowseAttachments.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowseAttachments.TabIndex = 7
        Me.cmdBrowseAttachments.Values.Image = My.Resources.Resources.hotfolder_16xp
        Me.cmdBrowseAttachments.Values.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.is_OutlookSendMail
        Me.PictureBox1.Location = New System.Drawing.Point(52, 492)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 126
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(33, 263)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(85, 20)
        Me.KryptonLabel10.TabIndex = 159
        Me.KryptonLabel10.Values.Text = "Attachments :"
        '
        'picRecipientName
        '
        Me.picRecipientName.BackColor = System.Drawing.Color.Transparent
        Me.picRecipientName.Image = My.Resources.Resources.pin_blue
        Me.picRecipientName.Location = New System.Drawing.Point(120, 16)
        Me.picRecipientName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRecipientName.Name = "picRecipientName"
        Me.picRecipientName.Size = New System.Drawing.Size(16, 16)
        Me.picRecipientName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRecipientName.TabIndex = 136
        Me.picRecipientName.TabStop = False
        '
        'txtAttachments
        '
        Me.txtAttachments.Location = New System.Drawing.Point(142, 263)
        Me.txtAttachments.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtAttachments.Name = "txtAttachments"
        Me.txtAttachments.Size = New System.Drawing.Size(414, 20)
        Me.txtAttachments.TabIndex = 6
        '
        'txtRecipientName
        '
        Me.txtRecipientName.Location = New System.Drawing.Point(142, 14)
        Me.txtRecipientName.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtRecipientName.Name = "txtRecipientName"
        Me.txtRecipientName.Size = New System.Drawing.Size(445, 20)
        Me.txtRecipientName.TabIndex = 1
        '
        'picAttachments
        '
        Me.picAttachments.BackColor = System.Drawing.Color.Transparent
        Me.picAttachments.Image = My.Resources.Resources.pin_blue
        Me.picAttachments.Location = New System.Drawing.Point(120, 265)
        Me.picAttachments.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAttachments.Name = "picAttachments"
        Me.picAttachments.Size = New System.Drawing.Size(16, 16)
        Me.picAttachments.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAttachments.TabIndex = 157
        Me.picAttachments.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(4, 14)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(114, 20)
        Me.KryptonLabel3.TabIndex = 138
        Me.KryptonLabel3.Values.Text = "Recipient Address :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(53, 126)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(65, 20)
        Me.KryptonLabel1.TabIndex = 156
        Me.KryptonLabel1.Values.Text = "Message :"
        '
        'picCCaddress
        '
        Me.picCCaddress.BackColor = System.Drawing.Color.Transparent
        Me.picCCaddress.Image = My.Resources.Resources.pin_blue
        Me.picCCaddress.Location = New System.Drawing.Point(120, 44)
        Me.picCCaddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picCCaddress.Name = "picCCaddress"
        Me.picCCaddress.Size = New System.Drawing.Size(16, 16)
        Me.picCCaddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCCaddress.TabIndex = 145
        Me.picCCaddress.TabStop = False
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(142, 126)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(445, 129)
        Me.txtMessage.TabIndex = 5
        '
        'txtCCaddress
        '
        Me.txtCCaddress.Location = New System.Drawing.Point(142, 42)
        Me.txtCCaddress.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtCCaddress.Name = "txtCCaddress"
        Me.txtCCaddress.Size = New System.Drawing.Size(445, 20)
        Me.txtCCaddress.TabIndex = 2
        '
        'picMessage
        '
        Me.picMessage.BackColor = System.Drawing.Color.Transparent
        Me.picMessage.Image = My.Resources.Resources.pin_blue
        Me.picMessage.Location = New System.Drawing.Point(120, 128)
        Me.picMessage.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMessage.Name = "picMessage"
        Me.picMessage.Size = New System.Drawing.Size(16, 16)
        Me.picMessage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMessage.TabIndex = 154
        Me.picMessage.TabStop = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(39, 42)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel6.TabIndex = 147
        Me.KryptonLabel6.Values.Text = "CC Address :"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(61, 98)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(57, 20)
        Me.KryptonLabel8.TabIndex = 153
        Me.KryptonLabel8.Values.Text = "Subject :"
        '
        'picBCCaddress
        '
        Me.picBCCaddress.BackColor = System.Drawing.Color.Transparent
        Me.picBCCaddress.Image = My.Resources.Resources.pin_blue
        Me.picBCCaddress.Location = New System.Drawing.Point(120, 72)
        Me.picBCCaddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picBCCaddress.Name = "picBCCaddress"
        Me.picBCCaddress.Size = New System.Drawing.Size(16, 16)
        Me.picBCCaddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBCCaddress.TabIndex = 148
        Me.picBCCaddress.TabStop = False
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(142, 98)
        Me.txtSubject.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(445, 20)
        Me.txtSubject.TabIndex = 4
        '
        'txtBCCaddress
        '
        Me.txtBCCaddress.Location = New System.Drawing.Point(142, 70)
        Me.txtBCCaddress.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtBCCaddress.Name = "txtBCCaddress"
        Me.txtBCCaddress.Size = New System.Drawing.Size(445, 20)
        Me.txtBCCaddress.TabIndex = 3
        '
        'picSubject
        '
        Me.picSubject.BackColor = System.Drawing.Color.Transparent
        Me.picSubject.Image = My.Resources.Resources.pin_blue
        Me.picSubject.Location = New System.Drawing.Point(120, 100)
        Me.picSubject.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSubject.Name = "picSubject"
        Me.picSubject.Size = New System.Drawing.Size(16, 16)
        Me.picSubject.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSubject.TabIndex = 151
        Me.picSubject.TabStop = False
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(32, 70)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(86, 20)
        Me.KryptonLabel7.TabIndex = 150
        Me.KryptonLabel7.Values.Text = "BCC Address :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmCommandOutlookSendMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(597, 536)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandOutlookSendMail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OutlookSendMail Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonNavigator1.ResumeLayout(False)
        CType(Me.KryptonPage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPage1.ResumeLayout(False)
        Me.KryptonPage1.PerformLayout()
        CType(Me.cmbVersion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOutlookProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImportance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbImportance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRecipientName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCCaddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBCCaddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMessage As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picMessage As PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSubject As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSubject As PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtBCCaddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picBCCaddress As PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtCCaddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picCCaddress As PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRecipientName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRecipientName As PictureBox
    Friend WithEvents cmdBrowseAttachments As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAttachments As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picAttachments As PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picImportance As PictureBox
    Friend WithEvents cmbImportance As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents chkReadReceipt As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents chkWait4Outlook As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblSec As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtTimeout As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picTimeout As PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbOutlookProfile As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents picProfile As PictureBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbVersion As ComponentFactory.Krypton.Toolkit.KryptonComboBox
End Class
