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
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.sbStatus = New System.Windows.Forms.StatusStrip()
        Me.txtStatusInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.lblVault = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtVault = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picVault = New System.Windows.Forms.PictureBox()
        Me.lblJobID = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtJobID = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picJobID = New System.Windows.Forms.PictureBox()
        Me.lblRegionEndpoint = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbRegionEndpoint = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picRegionEndpoint = New System.Windows.Forms.PictureBox()
        Me.lblAccessKey = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtAccessKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picAccessKey = New System.Windows.Forms.PictureBox()
        Me.lblSecretKey = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSecretKey = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picSecretKey = New System.Windows.Forms.PictureBox()
        Me.lblFilter = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFilter = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picFilter = New System.Windows.Forms.PictureBox()
        Me.cmdTest = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        Me.sbStatus.SuspendLayout()
        CType(Me.picVault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picJobID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRegionEndpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccessKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.sbStatus)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.lblVault)
        Me.KryptonPanel.Controls.Add(Me.txtVault)
        Me.KryptonPanel.Controls.Add(Me.picVault)
        Me.KryptonPanel.Controls.Add(Me.lblJobID)
        Me.KryptonPanel.Controls.Add(Me.txtJobID)
        Me.KryptonPanel.Controls.Add(Me.picJobID)
        Me.KryptonPanel.Controls.Add(Me.lblRegionEndpoint)
        Me.KryptonPanel.Controls.Add(Me.cmbRegionEndpoint)
        Me.KryptonPanel.Controls.Add(Me.picRegionEndpoint)
        Me.KryptonPanel.Controls.Add(Me.lblAccessKey)
        Me.KryptonPanel.Controls.Add(Me.txtAccessKey)
        Me.KryptonPanel.Controls.Add(Me.picAccessKey)
        Me.KryptonPanel.Controls.Add(Me.lblSecretKey)
        Me.KryptonPanel.Controls.Add(Me.txtSecretKey)
        Me.KryptonPanel.Controls.Add(Me.picSecretKey)
        Me.KryptonPanel.Controls.Add(Me.lblFilter)
        Me.KryptonPanel.Controls.Add(Me.txtFilter)
        Me.KryptonPanel.Controls.Add(Me.picFilter)
        Me.KryptonPanel.Controls.Add(Me.cmdTest)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlClient
        Me.KryptonPanel.Size = New System.Drawing.Size(466, 400)
        Me.KryptonPanel.TabIndex = 0
        '
        'sbStatus
        '
        Me.sbStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.sbStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStatusInfo})
        Me.sbStatus.Location = New System.Drawing.Point(0, 378)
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
        Me.KryptonLabel4.Size = New System.Drawing.Size(250, 26)
        Me.KryptonLabel4.TabIndex = 191
        Me.KryptonLabel4.Values.Text = "Amazon Glacier Job Configuration"
        '
        'lblVault
        '
        Me.lblVault.Location = New System.Drawing.Point(33, 47)
        Me.lblVault.Name = "lblVault"
        Me.lblVault.Size = New System.Drawing.Size(300, 20)
        Me.lblVault.TabIndex = 100
        Me.lblVault.Values.Text = "Vault name :"
        '
        'txtVault
        '
        Me.txtVault.Location = New System.Drawing.Point(38, 69)
        Me.txtVault.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtVault.Name = "txtVault"
        Me.txtVault.Size = New System.Drawing.Size(406, 20)
        Me.txtVault.TabIndex = 0
        '
        'picVault
        '
        Me.picVault.BackColor = System.Drawing.Color.Transparent
        Me.picVault.Image = My.Resources.Resources.pin_green
        Me.picVault.Location = New System.Drawing.Point(16, 71)
        Me.picVault.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picVault.Name = "picVault"
        Me.picVault.Size = New System.Drawing.Size(16, 16)
        Me.picVault.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVault.TabIndex = 110
        Me.picVault.TabStop = False
        '
        'lblJobID
        '
        Me.lblJobID.Location = New System.Drawing.Point(33, 95)
        Me.lblJobID.Name = "lblJobID"
        Me.lblJobID.Size = New System.Drawing.Size(300, 20)
        Me.lblJobID.TabIndex = 101
        Me.lblJobID.Values.Text = "Job ID :"
        '
        'txtJobID
        '
        Me.txtJobID.Location = New System.Drawing.Point(38, 117)
        Me.txtJobID.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtJobID.Name = "txtJobID"
        Me.txtJobID.Size = New System.Drawing.Size(406, 20)
        Me.txtJobID.TabIndex = 1
        '
        'picJobID
        '
        Me.picJobID.BackColor = System.Drawing.Color.Transparent
        Me.picJobID.Image = My.Resources.Resources.pin_green
        Me.picJobID.Location = New System.Drawing.Point(16, 119)
        Me.picJobID.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picJobID.Name = "picJobID"
        Me.picJobID.Size = New System.Drawing.Size(16, 16)
        Me.picJobID.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picJobID.TabIndex = 111
        Me.picJobID.TabStop = False
        '
        'lblRegionEndpoint
        '
        Me.lblRegionEndpoint.Location = New System.Drawing.Point(33, 143)
        Me.lblRegionEndpoint.Name = "lblRegionEndpoint"
        Me.lblRegionEndpoint.Size = New System.Drawing.Size(300, 20)
        Me.lblRegionEndpoint.TabIndex = 102
        Me.lblRegionEndpoint.Values.Text = "Region endpoint :"
        '
        'cmbRegionEndpoint
        '
        Me.cmbRegionEndpoint.DropDownWidth = 306
        Me.cmbRegionEndpoint.Location = New System.Drawing.Point(38, 165)
        Me.cmbRegionEndpoint.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.cmbRegionEndpoint.Name = "cmbRegionEndpoint"
        Me.cmbRegionEndpoint.Size = New System.Drawing.Size(406, 20)
        Me.cmbRegionEndpoint.TabIndex = 2
        '
        'picRegionEndpoint
        '
        Me.picRegionEndpoint.BackColor = System.Drawing.Color.Transparent
        Me.picRegionEndpoint.Image = My.Resources.Resources.pin_green
        Me.picRegionEndpoint.Location = New System.Drawing.Point(16, 167)
        Me.picRegionEndpoint.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picRegionEndpoint.Name = "picRegionEndpoint"
        Me.picRegionEndpoint.Size = New System.Drawing.Size(16, 16)
        Me.picRegionEndpoint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRegionEndpoint.TabIndex = 112
        Me.picRegionEndpoint.TabStop = False
        '
        'lblAccessKey
        '
        Me.lblAccessKey.Location = New System.Drawing.Point(33, 191)
        Me.lblAccessKey.Name = "lblAccessKey"
        Me.lblAccessKey.Size = New System.Drawing.Size(300, 20)
        Me.lblAccessKey.TabIndex = 103
        Me.lblAccessKey.Values.Text = "Access key :"
        '
        'txtAccessKey
        '
        Me.txtAccessKey.Location = New System.Drawing.Point(38, 213)
        Me.txtAccessKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtAccessKey.Name = "txtAccessKey"
        Me.txtAccessKey.Size = New System.Drawing.Size(406, 20)
        Me.txtAccessKey.TabIndex = 3
        '
        'picAccessKey
        '
        Me.picAccessKey.BackColor = System.Drawing.Color.Transparent
        Me.picAccessKey.Image = My.Resources.Resources.pin_green
        Me.picAccessKey.Location = New System.Drawing.Point(16, 215)
        Me.picAccessKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picAccessKey.Name = "picAccessKey"
        Me.picAccessKey.Size = New System.Drawing.Size(16, 16)
        Me.picAccessKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAccessKey.TabIndex = 113
        Me.picAccessKey.TabStop = False
        '
        'lblSecretKey
        '
        Me.lblSecretKey.Location = New System.Drawing.Point(33, 239)
        Me.lblSecretKey.Name = "lblSecretKey"
        Me.lblSecretKey.Size = New System.Drawing.Size(300, 20)
        Me.lblSecretKey.TabIndex = 104
        Me.lblSecretKey.Values.Text = "Secret key :"
        '
        'txtSecretKey
        '
        Me.txtSecretKey.Location = New System.Drawing.Point(38, 261)
        Me.txtSecretKey.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtSecretKey.Name = "txtSecretKey"
        Me.txtSecretKey.Size = New System.Drawing.Size(406, 20)
        Me.txtSecretKey.TabIndex = 4
        Me.txtSecretKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'picSecretKey
        '
        Me.picSecretKey.BackColor = System.Drawing.Color.Transparent
        Me.picSecretKey.Image = My.Resources.Resources.pin_green
        Me.picSecretKey.Location = New System.Drawing.Point(16, 263)
        Me.picSecretKey.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSecretKey.Name = "picSecretKey"
        Me.picSecretKey.Size = New System.Drawing.Size(16, 16)
        Me.picSecretKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSecretKey.TabIndex = 114
        Me.picSecretKey.TabStop = False
        '
        'lblFilter
        '
        Me.lblFilter.Location = New System.Drawing.Point(33, 287)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(300, 20)
        Me.lblFilter.TabIndex = 105
        Me.lblFilter.Values.Text = "Archive description filter (optional) :"
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(38, 309)
        Me.txtFilter.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(406, 20)
        Me.txtFilter.TabIndex = 5
        '
        'picFilter
        '
        Me.picFilter.BackColor = System.Drawing.Color.Transparent
        Me.picFilter.Image = My.Resources.Resources.pin_green
        Me.picFilter.Location = New System.Drawing.Point(16, 311)
        Me.picFilter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFilter.Name = "picFilter"
        Me.picFilter.Size = New System.Drawing.Size(16, 16)
        Me.picFilter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFilter.TabIndex = 115
        Me.picFilter.TabStop = False
        '
        'cmdTest
        '
        Me.cmdTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTest.Location = New System.Drawing.Point(391, 350)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(72, 25)
        Me.cmdTest.TabIndex = 8
        Me.cmdTest.Values.Text = "&Test"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = My.Resources.Resources.trigger_awsglacier_48
        Me.picIcon.Location = New System.Drawing.Point(7, 343)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIcon.TabIndex = 125
        Me.picIcon.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(274, 350)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(111, 25)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(45, 350)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(223, 25)
        Me.cmdOk.TabIndex = 6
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
        Me.ClientSize = New System.Drawing.Size(466, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTriggerSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AwsGlacier Trigger Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        Me.sbStatus.ResumeLayout(False)
        Me.sbStatus.PerformLayout()
        CType(Me.picVault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picJobID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRegionEndpoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccessKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecretKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents sbStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents txtStatusInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents lblVault As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtVault As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picVault As System.Windows.Forms.PictureBox
    Friend WithEvents lblJobID As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtJobID As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picJobID As System.Windows.Forms.PictureBox
    Friend WithEvents lblRegionEndpoint As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cmbRegionEndpoint As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents picRegionEndpoint As System.Windows.Forms.PictureBox
    Friend WithEvents lblAccessKey As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtAccessKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picAccessKey As System.Windows.Forms.PictureBox
    Friend WithEvents lblSecretKey As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSecretKey As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSecretKey As System.Windows.Forms.PictureBox
    Friend WithEvents lblFilter As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFilter As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFilter As System.Windows.Forms.PictureBox
    Friend WithEvents cmdTest As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
