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
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblNumArticles = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.sbStatus = New System.Windows.Forms.StatusStrip()
        Me.txtStatusInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtNumArticles = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.optFeedHasNoArticles = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.optFeedHasNumArticles = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optFeedHasNewArticles = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.optFeedHasArticles = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdTest = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtFeedAddress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFeedAddress = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optATOM = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.optRSS = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.sbStatus.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeedAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.lblNumArticles)
        Me.KryptonPanel.Controls.Add(Me.sbStatus)
        Me.KryptonPanel.Controls.Add(Me.txtNumArticles)
        Me.KryptonPanel.Controls.Add(Me.optFeedHasNoArticles)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.optFeedHasNumArticles)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.optFeedHasNewArticles)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.optFeedHasArticles)
        Me.KryptonPanel.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.PictureBox2)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.cmdTest)
        Me.KryptonPanel.Controls.Add(Me.txtFeedAddress)
        Me.KryptonPanel.Controls.Add(Me.picFeedAddress)
        Me.KryptonPanel.Controls.Add(Me.Panel1)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel.Size = New System.Drawing.Size(416, 323)
        Me.KryptonPanel.TabIndex = 0
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel3.Location = New System.Drawing.Point(53, 63)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(72, 26)
        Me.KryptonLabel3.TabIndex = 133
        Me.KryptonLabel3.Values.Text = "Feed Type"
        '
        'lblNumArticles
        '
        Me.lblNumArticles.Enabled = False
        Me.lblNumArticles.Location = New System.Drawing.Point(244, 214)
        Me.lblNumArticles.Name = "lblNumArticles"
        Me.lblNumArticles.Size = New System.Drawing.Size(49, 20)
        Me.lblNumArticles.TabIndex = 131
        Me.lblNumArticles.Values.Text = "articles"
        '
        'sbStatus
        '
        Me.sbStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.sbStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStatusInfo})
        Me.sbStatus.Location = New System.Drawing.Point(0, 301)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.sbStatus.Size = New System.Drawing.Size(416, 22)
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
        'txtNumArticles
        '
        Me.txtNumArticles.Enabled = False
        Me.txtNumArticles.Location = New System.Drawing.Point(194, 214)
        Me.txtNumArticles.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtNumArticles.Name = "txtNumArticles"
        Me.txtNumArticles.Size = New System.Drawing.Size(47, 20)
        Me.txtNumArticles.TabIndex = 7
        Me.txtNumArticles.Text = "10"
        Me.txtNumArticles.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optFeedHasNoArticles
        '
        Me.optFeedHasNoArticles.Location = New System.Drawing.Point(74, 240)
        Me.optFeedHasNoArticles.Name = "optFeedHasNoArticles"
        Me.optFeedHasNoArticles.Size = New System.Drawing.Size(130, 20)
        Me.optFeedHasNoArticles.TabIndex = 8
        Me.optFeedHasNoArticles.Values.Text = "Feed has no articles"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.trigger_rss_32
        Me.picIcon.Location = New System.Drawing.Point(5, 266)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 119
        Me.picIcon.TabStop = False
        '
        'optFeedHasNumArticles
        '
        Me.optFeedHasNumArticles.Location = New System.Drawing.Point(75, 214)
        Me.optFeedHasNumArticles.Name = "optFeedHasNumArticles"
        Me.optFeedHasNumArticles.Size = New System.Drawing.Size(113, 20)
        Me.optFeedHasNumArticles.TabIndex = 6
        Me.optFeedHasNumArticles.Values.Text = "Feed has at least"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOk.Location = New System.Drawing.Point(43, 273)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(173, 25)
        Me.cmdOk.TabIndex = 9
        Me.cmdOk.Values.Text = "&Ok"
        '
        'optFeedHasNewArticles
        '
        Me.optFeedHasNewArticles.Location = New System.Drawing.Point(75, 188)
        Me.optFeedHasNewArticles.Name = "optFeedHasNewArticles"
        Me.optFeedHasNewArticles.Size = New System.Drawing.Size(138, 20)
        Me.optFeedHasNewArticles.TabIndex = 5
        Me.optFeedHasNewArticles.Values.Text = "Feed has new articles"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(222, 273)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'optFeedHasArticles
        '
        Me.optFeedHasArticles.Checked = True
        Me.optFeedHasArticles.Location = New System.Drawing.Point(75, 162)
        Me.optFeedHasArticles.Name = "optFeedHasArticles"
        Me.optFeedHasArticles.Size = New System.Drawing.Size(112, 20)
        Me.optFeedHasArticles.TabIndex = 4
        Me.optFeedHasArticles.Values.Text = "Feed has articles"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.trigger_rss_16
        Me.PictureBox1.Location = New System.Drawing.Point(50, 266)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 118
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.SuperTip
        Me.KryptonLabel2.Location = New System.Drawing.Point(53, 130)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(116, 26)
        Me.KryptonLabel2.TabIndex = 125
        Me.KryptonLabel2.Values.Text = "Trigger Condition"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.trigger_rss_48
        Me.PictureBox2.Location = New System.Drawing.Point(356, 219)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 120
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(28, 15)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(88, 20)
        Me.KryptonLabel1.TabIndex = 124
        Me.KryptonLabel1.Values.Text = "Feed address :"
        '
        'cmdTest
        '
        Me.cmdTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdTest.Location = New System.Drawing.Point(339, 273)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(72, 25)
        Me.cmdTest.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.cmdTest.StateCommon.Content.Padding = New System.Windows.Forms.Padding(5, -1, -1, -1)
        Me.cmdTest.TabIndex = 11
        Me.cmdTest.Values.Image = CType(resources.GetObject("cmdTest.Values.Image"), System.Drawing.Image)
        Me.cmdTest.Values.Text = "&Test"
        '
        'txtFeedAddress
        '
        Me.txtFeedAddress.Location = New System.Drawing.Point(33, 37)
        Me.txtFeedAddress.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFeedAddress.Name = "txtFeedAddress"
        Me.txtFeedAddress.Size = New System.Drawing.Size(366, 20)
        Me.txtFeedAddress.TabIndex = 1
        '
        'picFeedAddress
        '
        Me.picFeedAddress.BackColor = System.Drawing.Color.Transparent
        Me.picFeedAddress.Image = My.Resources.Resources.pin_green
        Me.picFeedAddress.Location = New System.Drawing.Point(11, 39)
        Me.picFeedAddress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFeedAddress.Name = "picFeedAddress"
        Me.picFeedAddress.Size = New System.Drawing.Size(16, 16)
        Me.picFeedAddress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFeedAddress.TabIndex = 122
        Me.picFeedAddress.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.optATOM)
        Me.Panel1.Controls.Add(Me.optRSS)
        Me.Panel1.Location = New System.Drawing.Point(53, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(151, 40)
        Me.Panel1.TabIndex = 132
        '
        'optATOM
        '
        Me.optATOM.Location = New System.Drawing.Point(71, 12)
        Me.optATOM.Name = "optATOM"
        Me.optATOM.Size = New System.Drawing.Size(53, 20)
        Me.optATOM.TabIndex = 3
        Me.optATOM.Values.Text = "Atom"
        '
        'optRSS
        '
        Me.optRSS.Checked = True
        Me.optRSS.Location = New System.Drawing.Point(22, 12)
        Me.optRSS.Name = "optRSS"
        Me.optRSS.Size = New System.Drawing.Size(43, 20)
        Me.optRSS.TabIndex = 2
        Me.optRSS.Values.Text = "RSS"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmTriggerSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdOk
        Me.ClientSize = New System.Drawing.Size(416, 323)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTriggerSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RSSfeed Trigger Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.sbStatus.ResumeLayout(False)
        Me.sbStatus.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeedAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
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
    Friend WithEvents txtFeedAddress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFeedAddress As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents sbStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents optFeedHasNewArticles As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optFeedHasArticles As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents lblNumArticles As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtNumArticles As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents optFeedHasNoArticles As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optFeedHasNumArticles As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents txtStatusInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents optATOM As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents optRSS As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
