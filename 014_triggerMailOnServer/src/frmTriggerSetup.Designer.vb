<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTriggerSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTriggerSetup))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel12 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel11 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbMailbox = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdSelectMailbox = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picMatchCount = New System.Windows.Forms.PictureBox()
        Me.sbStatus = New System.Windows.Forms.StatusStrip()
        Me.txtStatusInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtMatchCount = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkUnread = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtFilterSubject = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmdTest = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSubject = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.optIMAP = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.txtFilterFrom = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.optPOP = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picFrom = New System.Windows.Forms.PictureBox()
        Me.picServer = New System.Windows.Forms.PictureBox()
        Me.lblMailbox = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtServer = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picUsername = New System.Windows.Forms.PictureBox()
        Me.picMailbox = New System.Windows.Forms.PictureBox()
        Me.txtUsername = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picPassword = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtPassword = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.cmbMailbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMatchCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sbStatus.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMailbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel12)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel11)
        Me.KryptonPanel.Controls.Add(Me.cmbMailbox)
        Me.KryptonPanel.Controls.Add(Me.cmdSelectMailbox)
        Me.KryptonPanel.Controls.Add(Me.picMatchCount)
        Me.KryptonPanel.Controls.Add(Me.sbStatus)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel10)
        Me.KryptonPanel.Controls.Add(Me.txtMatchCount)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel9)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.chkUnread)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.PictureBox2)
        Me.KryptonPanel.Controls.Add(Me.txtFilterSubject)
        Me.KryptonPanel.Controls.Add(Me.cmdTest)
        Me.KryptonPanel.Controls.Add(Me.picSubject)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.optIMAP)
        Me.KryptonPanel.Controls.Add(Me.txtFilterFrom)
        Me.KryptonPanel.Controls.Add(Me.optPOP)
        Me.KryptonPanel.Controls.Add(Me.picFrom)
        Me.KryptonPanel.Controls.Add(Me.picServer)
        Me.KryptonPanel.Controls.Add(Me.lblMailbox)
        Me.KryptonPanel.Controls.Add(Me.txtServer)
        Me.KryptonPanel.Controls.Add(Me.picUsername)
        Me.KryptonPanel.Controls.Add(Me.picMailbox)
        Me.KryptonPanel.Controls.Add(Me.txtUsername)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.picPassword)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtPassword)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(512, 358)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel12
        '
        Me.KryptonLabel12.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel12.Location = New System.Drawing.Point(319, 244)
        Me.KryptonLabel12.Name = "KryptonLabel12"
        Me.KryptonLabel12.Size = New System.Drawing.Size(189, 26)
        Me.KryptonLabel12.TabIndex = 181
        Me.KryptonLabel12.Values.Text = "(filters are regular-expression)"
        '
        'KryptonLabel11
        '
        Me.KryptonLabel11.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel11.Location = New System.Drawing.Point(287, 106)
        Me.KryptonLabel11.Name = "KryptonLabel11"
        Me.KryptonLabel11.Size = New System.Drawing.Size(48, 26)
        Me.KryptonLabel11.TabIndex = 180
        Me.KryptonLabel11.Values.Text = "Filters"
        '
        'cmbMailbox
        '
        Me.cmbMailbox.DropDownWidth = 176
        Me.cmbMailbox.Enabled = False
        Me.cmbMailbox.Location = New System.Drawing.Point(51, 271)
        Me.cmbMailbox.Name = "cmbMailbox"
        Me.cmbMailbox.Size = New System.Drawing.Size(173, 21)
        Me.cmbMailbox.TabIndex = 10
        '
        'cmdSelectMailbox
        '
        Me.cmdSelectMailbox.AutoSize = True
        Me.cmdSelectMailbox.Enabled = False
        Me.cmdSelectMailbox.Location = New System.Drawing.Point(230, 268)
        Me.cmdSelectMailbox.Name = "cmdSelectMailbox"
        Me.cmdSelectMailbox.Size = New System.Drawing.Size(25, 24)
        Me.cmdSelectMailbox.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmdSelectMailbox, "Retrieve Folders")
        Me.cmdSelectMailbox.Values.Image = CType(resources.GetObject("cmdSelectMailbox.Values.Image"), System.Drawing.Image)
        Me.cmdSelectMailbox.Values.Text = ""
        '
        'picMatchCount
        '
        Me.picMatchCount.BackColor = System.Drawing.Color.Transparent
        Me.picMatchCount.Image = My.Resources.Resources.pin_green
        Me.picMatchCount.Location = New System.Drawing.Point(358, 50)
        Me.picMatchCount.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMatchCount.Name = "picMatchCount"
        Me.picMatchCount.Size = New System.Drawing.Size(16, 16)
        Me.picMatchCount.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMatchCount.TabIndex = 179
        Me.picMatchCount.TabStop = False
        '
        'sbStatus
        '
        Me.sbStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.sbStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStatusInfo})
        Me.sbStatus.Location = New System.Drawing.Point(0, 336)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.sbStatus.Size = New System.Drawing.Size(512, 22)
        Me.sbStatus.SizingGrip = False
        Me.sbStatus.TabIndex = 119
        Me.sbStatus.Text = "StatusStrip1"
        '
        'txtStatusInfo
        '
        Me.txtStatusInfo.Name = "txtStatusInfo"
        Me.txtStatusInfo.Size = New System.Drawing.Size(98, 17)
        Me.txtStatusInfo.Text = "Configure trigger"
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(434, 48)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel10.TabIndex = 165
        Me.KryptonLabel10.Values.Text = "message(s)"
        '
        'txtMatchCount
        '
        Me.txtMatchCount.Location = New System.Drawing.Point(380, 48)
        Me.txtMatchCount.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtMatchCount.Name = "txtMatchCount"
        Me.txtMatchCount.Size = New System.Drawing.Size(51, 20)
        Me.txtMatchCount.TabIndex = 3
        Me.txtMatchCount.Text = "1"
        Me.txtMatchCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(6, 301)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 119
        Me.picIcon.TabStop = False
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(304, 48)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(51, 20)
        Me.KryptonLabel9.TabIndex = 163
        Me.KryptonLabel9.Values.Text = "At least"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(44, 308)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(269, 25)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Values.Text = "&Ok"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel8.Location = New System.Drawing.Point(287, 16)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(116, 26)
        Me.KryptonLabel8.TabIndex = 178
        Me.KryptonLabel8.Values.Text = "Trigger Condition"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(319, 308)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'chkUnread
        '
        Me.chkUnread.Location = New System.Drawing.Point(380, 74)
        Me.chkUnread.Name = "chkUnread"
        Me.chkUnread.Size = New System.Drawing.Size(125, 20)
        Me.chkUnread.TabIndex = 4
        Me.chkUnread.Values.Text = "Unread Email Only"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(51, 301)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 118
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(319, 186)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(57, 20)
        Me.KryptonLabel6.TabIndex = 176
        Me.KryptonLabel6.Values.Text = "Subject :"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(73, 285)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 120
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'txtFilterSubject
        '
        Me.txtFilterSubject.Location = New System.Drawing.Point(324, 208)
        Me.txtFilterSubject.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtFilterSubject.Name = "txtFilterSubject"
        Me.txtFilterSubject.Size = New System.Drawing.Size(178, 20)
        Me.txtFilterSubject.TabIndex = 9
        '
        'cmdTest
        '
        Me.cmdTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTest.Location = New System.Drawing.Point(436, 308)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(72, 25)
        Me.cmdTest.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdTest.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, -1, -1)
        Me.cmdTest.TabIndex = 13
        Me.cmdTest.Values.Image = CType(resources.GetObject("cmdTest.Values.Image"), System.Drawing.Image)
        Me.cmdTest.Values.Text = "&Test"
        '
        'picSubject
        '
        Me.picSubject.BackColor = System.Drawing.Color.Transparent
        Me.picSubject.Image = My.Resources.Resources.pin_green
        Me.picSubject.Location = New System.Drawing.Point(302, 210)
        Me.picSubject.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSubject.Name = "picSubject"
        Me.picSubject.Size = New System.Drawing.Size(16, 16)
        Me.picSubject.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSubject.TabIndex = 175
        Me.picSubject.TabStop = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel1.Location = New System.Drawing.Point(13, 16)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(110, 26)
        Me.KryptonLabel1.TabIndex = 121
        Me.KryptonLabel1.Values.Text = "Mail Server Type"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(319, 138)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(149, 20)
        Me.KryptonLabel7.TabIndex = 174
        Me.KryptonLabel7.Values.Text = "Sender name or address :"
        '
        'optIMAP
        '
        Me.optIMAP.Location = New System.Drawing.Point(103, 48)
        Me.optIMAP.Name = "optIMAP"
        Me.optIMAP.Size = New System.Drawing.Size(52, 20)
        Me.optIMAP.TabIndex = 2
        Me.optIMAP.Values.Text = "IMAP"
        '
        'txtFilterFrom
        '
        Me.txtFilterFrom.Location = New System.Drawing.Point(324, 160)
        Me.txtFilterFrom.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtFilterFrom.Name = "txtFilterFrom"
        Me.txtFilterFrom.Size = New System.Drawing.Size(178, 20)
        Me.txtFilterFrom.TabIndex = 8
        '
        'optPOP
        '
        Me.optPOP.Checked = True
        Me.optPOP.Location = New System.Drawing.Point(51, 48)
        Me.optPOP.Name = "optPOP"
        Me.optPOP.Size = New System.Drawing.Size(46, 20)
        Me.optPOP.TabIndex = 1
        Me.optPOP.Values.Text = "POP"
        '
        'picFrom
        '
        Me.picFrom.BackColor = System.Drawing.Color.Transparent
        Me.picFrom.Image = My.Resources.Resources.pin_green
        Me.picFrom.Location = New System.Drawing.Point(302, 162)
        Me.picFrom.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFrom.Name = "picFrom"
        Me.picFrom.Size = New System.Drawing.Size(16, 16)
        Me.picFrom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFrom.TabIndex = 173
        Me.picFrom.TabStop = False
        '
        'picServer
        '
        Me.picServer.BackColor = System.Drawing.Color.Transparent
        Me.picServer.Image = My.Resources.Resources.pin_green
        Me.picServer.Location = New System.Drawing.Point(29, 130)
        Me.picServer.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picServer.Name = "picServer"
        Me.picServer.Size = New System.Drawing.Size(16, 16)
        Me.picServer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picServer.TabIndex = 161
        Me.picServer.TabStop = False
        '
        'lblMailbox
        '
        Me.lblMailbox.Location = New System.Drawing.Point(46, 250)
        Me.lblMailbox.Name = "lblMailbox"
        Me.lblMailbox.Size = New System.Drawing.Size(60, 20)
        Me.lblMailbox.TabIndex = 170
        Me.lblMailbox.Values.Text = "Mailbox :"
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(51, 128)
        Me.txtServer.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(207, 20)
        Me.txtServer.TabIndex = 5
        '
        'picUsername
        '
        Me.picUsername.BackColor = System.Drawing.Color.Transparent
        Me.picUsername.Image = My.Resources.Resources.pin_green
        Me.picUsername.Location = New System.Drawing.Point(29, 178)
        Me.picUsername.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picUsername.Name = "picUsername"
        Me.picUsername.Size = New System.Drawing.Size(16, 16)
        Me.picUsername.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picUsername.TabIndex = 163
        Me.picUsername.TabStop = False
        '
        'picMailbox
        '
        Me.picMailbox.BackColor = System.Drawing.Color.Transparent
        Me.picMailbox.Image = My.Resources.Resources.pin_green
        Me.picMailbox.Location = New System.Drawing.Point(29, 274)
        Me.picMailbox.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picMailbox.Name = "picMailbox"
        Me.picMailbox.Size = New System.Drawing.Size(16, 16)
        Me.picMailbox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMailbox.TabIndex = 169
        Me.picMailbox.TabStop = False
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(51, 176)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(207, 20)
        Me.txtUsername.TabIndex = 6
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.LabelStyle = CType(10, ComponentFactory.Krypton.Toolkit.LabelStyle)
        Me.KryptonLabel5.Location = New System.Drawing.Point(13, 74)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(163, 26)
        Me.KryptonLabel5.TabIndex = 167
        Me.KryptonLabel5.Values.Text = "Mail Server Configuration"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(46, 154)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(71, 20)
        Me.KryptonLabel4.TabIndex = 164
        Me.KryptonLabel4.Values.Text = "Username :"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(46, 106)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(170, 20)
        Me.KryptonLabel3.TabIndex = 162
        Me.KryptonLabel3.Values.Text = "Mail server name or address :"
        '
        'picPassword
        '
        Me.picPassword.BackColor = System.Drawing.Color.Transparent
        Me.picPassword.Image = My.Resources.Resources.pin_green
        Me.picPassword.Location = New System.Drawing.Point(29, 226)
        Me.picPassword.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picPassword.Name = "picPassword"
        Me.picPassword.Size = New System.Drawing.Size(16, 16)
        Me.picPassword.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPassword.TabIndex = 165
        Me.picPassword.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(46, 202)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(68, 20)
        Me.KryptonLabel2.TabIndex = 166
        Me.KryptonLabel2.Values.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(51, 224)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(207, 20)
        Me.txtPassword.TabIndex = 7
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmTriggerSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(512, 358)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTriggerSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MailOnServer Trigger Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.cmbMailbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMatchCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sbStatus.ResumeLayout(False)
        Me.sbStatus.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMailbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents cmdTest As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents sbStatus As StatusStrip
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optPOP As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optIMAP As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As PictureBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As PictureBox
    Friend WithEvents txtServer As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picServer As PictureBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilterSubject As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSubject As PictureBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilterFrom As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFrom As PictureBox
    Friend WithEvents lblMailbox As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picMailbox As PictureBox
    Friend WithEvents chkUnread As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtMatchCount As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picMatchCount As PictureBox
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtStatusInfo As ToolStripStatusLabel
    Friend WithEvents cmdSelectMailbox As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmbMailbox As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
