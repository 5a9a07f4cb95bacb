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
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.optGetUserInfo = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optGetContactInfo = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optGetGroupInfo = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.sbStatus = New System.Windows.Forms.StatusStrip()
        Me.txtStatusInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picNumrec = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel13 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtNumrec = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.optLE = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optGE = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optEQ = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFilter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFilter = New System.Windows.Forms.PictureBox()
        Me.chkIncludeSubtree = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.lblOU = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtOU = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picOU = New System.Windows.Forms.PictureBox()
        Me.chkLocalMachine = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtDomain = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picDomain = New System.Windows.Forms.PictureBox()
        Me.cmdTest = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        Me.sbStatus.SuspendLayout()
        CType(Me.picNumrec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonPanel1)
        Me.KryptonPanel.Controls.Add(Me.sbStatus)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.picNumrec)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel13)
        Me.KryptonPanel.Controls.Add(Me.txtNumrec)
        Me.KryptonPanel.Controls.Add(Me.optLE)
        Me.KryptonPanel.Controls.Add(Me.optGE)
        Me.KryptonPanel.Controls.Add(Me.optEQ)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtFilter)
        Me.KryptonPanel.Controls.Add(Me.picFilter)
        Me.KryptonPanel.Controls.Add(Me.chkIncludeSubtree)
        Me.KryptonPanel.Controls.Add(Me.lblOU)
        Me.KryptonPanel.Controls.Add(Me.txtOU)
        Me.KryptonPanel.Controls.Add(Me.picOU)
        Me.KryptonPanel.Controls.Add(Me.chkLocalMachine)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtDomain)
        Me.KryptonPanel.Controls.Add(Me.picDomain)
        Me.KryptonPanel.Controls.Add(Me.cmdTest)
        Me.KryptonPanel.Controls.Add(Me.PictureBox2)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel.Size = New System.Drawing.Size(466, 352)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.optGetUserInfo)
        Me.KryptonPanel1.Controls.Add(Me.optGetContactInfo)
        Me.KryptonPanel1.Controls.Add(Me.optGetGroupInfo)
        Me.KryptonPanel1.Location = New System.Drawing.Point(26, 187)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel1.Size = New System.Drawing.Size(223, 32)
        Me.KryptonPanel1.TabIndex = 193
        '
        'optGetUserInfo
        '
        Me.optGetUserInfo.Checked = True
        Me.optGetUserInfo.Location = New System.Drawing.Point(12, 6)
        Me.optGetUserInfo.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optGetUserInfo.Name = "optGetUserInfo"
        Me.optGetUserInfo.Size = New System.Drawing.Size(52, 20)
        Me.optGetUserInfo.TabIndex = 5
        Me.optGetUserInfo.Values.Text = "Users"
        '
        'optGetContactInfo
        '
        Me.optGetContactInfo.Location = New System.Drawing.Point(138, 6)
        Me.optGetContactInfo.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optGetContactInfo.Name = "optGetContactInfo"
        Me.optGetContactInfo.Size = New System.Drawing.Size(70, 20)
        Me.optGetContactInfo.TabIndex = 7
        Me.optGetContactInfo.Values.Text = "Contacts"
        '
        'optGetGroupInfo
        '
        Me.optGetGroupInfo.Location = New System.Drawing.Point(70, 6)
        Me.optGetGroupInfo.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optGetGroupInfo.Name = "optGetGroupInfo"
        Me.optGetGroupInfo.Size = New System.Drawing.Size(62, 20)
        Me.optGetGroupInfo.TabIndex = 6
        Me.optGetGroupInfo.Values.Text = "Groups"
        '
        'sbStatus
        '
        Me.sbStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.sbStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStatusInfo})
        Me.sbStatus.Location = New System.Drawing.Point(0, 330)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.sbStatus.Size = New System.Drawing.Size(466, 22)
        Me.sbStatus.SizingGrip = False
        Me.sbStatus.TabIndex = 192
        Me.sbStatus.Text = "StatusStrip1"
        '
        'txtStatusInfo
        '
        Me.txtStatusInfo.Name = "txtStatusInfo"
        Me.txtStatusInfo.Size = New System.Drawing.Size(98, 17)
        Me.txtStatusInfo.Text = "Configure trigger"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel4.Location = New System.Drawing.Point(15, 17)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(191, 26)
        Me.KryptonLabel4.TabIndex = 191
        Me.KryptonLabel4.Values.Text = "Active Directory Configuration"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel3.Location = New System.Drawing.Point(15, 227)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(213, 26)
        Me.KryptonLabel3.TabIndex = 190
        Me.KryptonLabel3.Values.Text = "Trigger Condition - query returns :"
        '
        'picNumrec
        '
        Me.picNumrec.BackColor = System.Drawing.Color.Transparent
        Me.picNumrec.Image = My.Resources.Resources.pin_green
        Me.picNumrec.Location = New System.Drawing.Point(167, 263)
        Me.picNumrec.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picNumrec.Name = "picNumrec"
        Me.picNumrec.Size = New System.Drawing.Size(16, 16)
        Me.picNumrec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNumrec.TabIndex = 189
        Me.picNumrec.TabStop = False
        '
        'KryptonLabel13
        '
        Me.KryptonLabel13.Location = New System.Drawing.Point(300, 261)
        Me.KryptonLabel13.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.KryptonLabel13.Name = "KryptonLabel13"
        Me.KryptonLabel13.Size = New System.Drawing.Size(58, 20)
        Me.KryptonLabel13.TabIndex = 188
        Me.KryptonLabel13.Values.Text = "record(s)"
        '
        'txtNumrec
        '
        Me.txtNumrec.Location = New System.Drawing.Point(189, 261)
        Me.txtNumrec.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtNumrec.Name = "txtNumrec"
        Me.txtNumrec.Size = New System.Drawing.Size(109, 20)
        Me.txtNumrec.TabIndex = 11
        Me.txtNumrec.Text = "1"
        Me.txtNumrec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optLE
        '
        Me.optLE.Location = New System.Drawing.Point(120, 261)
        Me.optLE.Name = "optLE"
        Me.optLE.Size = New System.Drawing.Size(39, 20)
        Me.optLE.TabIndex = 10
        Me.optLE.Values.Text = "<="
        '
        'optGE
        '
        Me.optGE.Location = New System.Drawing.Point(75, 261)
        Me.optGE.Name = "optGE"
        Me.optGE.Size = New System.Drawing.Size(39, 20)
        Me.optGE.TabIndex = 9
        Me.optGE.Values.Text = ">="
        '
        'optEQ
        '
        Me.optEQ.Checked = True
        Me.optEQ.Location = New System.Drawing.Point(38, 261)
        Me.optEQ.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.optEQ.Name = "optEQ"
        Me.optEQ.Size = New System.Drawing.Size(31, 20)
        Me.optEQ.TabIndex = 8
        Me.optEQ.Values.Text = "="
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(33, 143)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(100, 20)
        Me.KryptonLabel1.TabIndex = 183
        Me.KryptonLabel1.Values.Text = "Filter (optional) :"
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(38, 165)
        Me.txtFilter.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(306, 20)
        Me.txtFilter.TabIndex = 4
        '
        'picFilter
        '
        Me.picFilter.BackColor = System.Drawing.Color.Transparent
        Me.picFilter.Image = My.Resources.Resources.pin_green
        Me.picFilter.Location = New System.Drawing.Point(16, 167)
        Me.picFilter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFilter.Name = "picFilter"
        Me.picFilter.Size = New System.Drawing.Size(16, 16)
        Me.picFilter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilter.TabIndex = 182
        Me.picFilter.TabStop = False
        '
        'chkIncludeSubtree
        '
        Me.chkIncludeSubtree.Location = New System.Drawing.Point(350, 118)
        Me.chkIncludeSubtree.Name = "chkIncludeSubtree"
        Me.chkIncludeSubtree.Size = New System.Drawing.Size(109, 20)
        Me.chkIncludeSubtree.TabIndex = 3
        Me.chkIncludeSubtree.Values.Text = "Include Subtree"
        '
        'lblOU
        '
        Me.lblOU.Location = New System.Drawing.Point(33, 95)
        Me.lblOU.Name = "lblOU"
        Me.lblOU.Size = New System.Drawing.Size(177, 20)
        Me.lblOU.TabIndex = 181
        Me.lblOU.Values.Text = "Organizational unit (optional) :"
        '
        'txtOU
        '
        Me.txtOU.Location = New System.Drawing.Point(38, 117)
        Me.txtOU.Margin = New System.Windows.Forms.Padding(3, 10, 15, 3)
        Me.txtOU.Name = "txtOU"
        Me.txtOU.Size = New System.Drawing.Size(306, 20)
        Me.txtOU.TabIndex = 2
        '
        'picOU
        '
        Me.picOU.BackColor = System.Drawing.Color.Transparent
        Me.picOU.Image = My.Resources.Resources.pin_green
        Me.picOU.Location = New System.Drawing.Point(16, 119)
        Me.picOU.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picOU.Name = "picOU"
        Me.picOU.Size = New System.Drawing.Size(16, 16)
        Me.picOU.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOU.TabIndex = 180
        Me.picOU.TabStop = False
        '
        'chkLocalMachine
        '
        Me.chkLocalMachine.Location = New System.Drawing.Point(350, 70)
        Me.chkLocalMachine.Name = "chkLocalMachine"
        Me.chkLocalMachine.Size = New System.Drawing.Size(98, 20)
        Me.chkLocalMachine.TabIndex = 1
        Me.chkLocalMachine.Values.Text = "LocalMachine"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(33, 47)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(59, 20)
        Me.KryptonLabel2.TabIndex = 179
        Me.KryptonLabel2.Values.Text = "Domain :"
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(38, 69)
        Me.txtDomain.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(306, 20)
        Me.txtDomain.TabIndex = 0
        '
        'picDomain
        '
        Me.picDomain.BackColor = System.Drawing.Color.Transparent
        Me.picDomain.Image = My.Resources.Resources.pin_green
        Me.picDomain.Location = New System.Drawing.Point(16, 71)
        Me.picDomain.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picDomain.Name = "picDomain"
        Me.picDomain.Size = New System.Drawing.Size(16, 16)
        Me.picDomain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDomain.TabIndex = 178
        Me.picDomain.TabStop = False
        '
        'cmdTest
        '
        Me.cmdTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTest.Location = New System.Drawing.Point(391, 302)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(72, 25)
        Me.cmdTest.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdTest.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, -1, -1)
        Me.cmdTest.TabIndex = 14
        Me.cmdTest.Values.Image = CType(resources.GetObject("cmdTest.Values.Image"), System.Drawing.Image)
        Me.cmdTest.Values.Text = "&Test"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(74, 279)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 126
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(7, 295)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 125
        Me.picIcon.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(52, 295)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 124
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(274, 302)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(45, 302)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(223, 25)
        Me.cmdOk.TabIndex = 12
        Me.cmdOk.Values.Text = "&Ok"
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
        Me.ClientSize = New System.Drawing.Size(466, 352)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTriggerSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ActiveDirectory Trigger Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonPanel1.PerformLayout()
        Me.sbStatus.ResumeLayout(False)
        Me.sbStatus.PerformLayout()
        CType(Me.picNumrec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cmdTest As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFilter As System.Windows.Forms.PictureBox
    Friend WithEvents chkIncludeSubtree As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents optGetGroupInfo As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optGetUserInfo As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents lblOU As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOU As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOU As System.Windows.Forms.PictureBox
    Friend WithEvents chkLocalMachine As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDomain As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDomain As System.Windows.Forms.PictureBox
    Friend WithEvents picNumrec As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel13 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtNumrec As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents optLE As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optGE As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optEQ As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents sbStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents txtStatusInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents optGetContactInfo As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
End Class
