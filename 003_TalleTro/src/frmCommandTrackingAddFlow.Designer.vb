<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandTrackingAddFlow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandTrackingAddFlow))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmdInitSteps = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picSteps = New System.Windows.Forms.PictureBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.cmbFlowGroup = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.picFlowGroup = New System.Windows.Forms.PictureBox()
        Me.picFlowName = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel17 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFlowName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.gridTrackingGroupSteps = New ComponentFactory.Krypton.Toolkit.KryptonDataGridView()
        Me.colStep = New ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn()
        Me.colDescription = New ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFlowDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.cmbSteps = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.picFlowDescription = New System.Windows.Forms.PictureBox()
        Me.chkDeleteJobs = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.picSteps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFlowGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlowGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlowName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridTrackingGroupSteps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSteps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlowDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmdInitSteps)
        Me.KryptonPanel.Controls.Add(Me.picSteps)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.cmbFlowGroup)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.picFlowGroup)
        Me.KryptonPanel.Controls.Add(Me.picFlowName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel17)
        Me.KryptonPanel.Controls.Add(Me.txtFlowName)
        Me.KryptonPanel.Controls.Add(Me.gridTrackingGroupSteps)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.txtFlowDescription)
        Me.KryptonPanel.Controls.Add(Me.cmbSteps)
        Me.KryptonPanel.Controls.Add(Me.picFlowDescription)
        Me.KryptonPanel.Controls.Add(Me.chkDeleteJobs)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.GridBackgroundSheet
        Me.KryptonPanel.Size = New System.Drawing.Size(545, 499)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmdInitSteps
        '
        Me.cmdInitSteps.Location = New System.Drawing.Point(445, 193)
        Me.cmdInitSteps.Name = "cmdInitSteps"
        Me.cmdInitSteps.Size = New System.Drawing.Size(90, 25)
        Me.cmdInitSteps.TabIndex = 6
        Me.cmdInitSteps.Values.Text = "Init Steps"
        '
        'picSteps
        '
        Me.picSteps.BackColor = System.Drawing.Color.Transparent
        Me.picSteps.Image = My.Resources.Resources.pin_blue
        Me.picSteps.Location = New System.Drawing.Point(320, 165)
        Me.picSteps.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picSteps.Name = "picSteps"
        Me.picSteps.Size = New System.Drawing.Size(16, 16)
        Me.picSteps.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSteps.TabIndex = 197
        Me.picSteps.TabStop = False
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(12, 455)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 174
        Me.picIcon.TabStop = False
        '
        'cmbFlowGroup
        '
        Me.cmbFlowGroup.DropDownWidth = 385
        Me.cmbFlowGroup.Location = New System.Drawing.Point(66, 34)
        Me.cmbFlowGroup.Name = "cmbFlowGroup"
        Me.cmbFlowGroup.Size = New System.Drawing.Size(385, 21)
        Me.cmbFlowGroup.TabIndex = 1
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(50, 462)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(351, 25)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Values.Text = "&Ok"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(62, 13)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel4.TabIndex = 195
        Me.KryptonLabel4.Values.Text = "Flow Group :"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(407, 462)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(128, 25)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'picFlowGroup
        '
        Me.picFlowGroup.BackColor = System.Drawing.Color.Transparent
        Me.picFlowGroup.Image = My.Resources.Resources.pin_blue
        Me.picFlowGroup.Location = New System.Drawing.Point(44, 37)
        Me.picFlowGroup.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFlowGroup.Name = "picFlowGroup"
        Me.picFlowGroup.Size = New System.Drawing.Size(16, 16)
        Me.picFlowGroup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFlowGroup.TabIndex = 194
        Me.picFlowGroup.TabStop = False
        '
        'picFlowName
        '
        Me.picFlowName.BackColor = System.Drawing.Color.Transparent
        Me.picFlowName.Image = My.Resources.Resources.pin_blue
        Me.picFlowName.Location = New System.Drawing.Point(44, 85)
        Me.picFlowName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFlowName.Name = "picFlowName"
        Me.picFlowName.Size = New System.Drawing.Size(16, 16)
        Me.picFlowName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFlowName.TabIndex = 183
        Me.picFlowName.TabStop = False
        '
        'KryptonLabel17
        '
        Me.KryptonLabel17.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitleControl
        Me.KryptonLabel17.Location = New System.Drawing.Point(11, 192)
        Me.KryptonLabel17.Name = "KryptonLabel17"
        Me.KryptonLabel17.Size = New System.Drawing.Size(128, 26)
        Me.KryptonLabel17.TabIndex = 192
        Me.KryptonLabel17.Values.Text = "Tracking Flow Steps"
        '
        'txtFlowName
        '
        Me.txtFlowName.Location = New System.Drawing.Point(66, 83)
        Me.txtFlowName.Name = "txtFlowName"
        Me.txtFlowName.Size = New System.Drawing.Size(385, 20)
        Me.txtFlowName.TabIndex = 2
        '
        'gridTrackingGroupSteps
        '
        Me.gridTrackingGroupSteps.AllowUserToAddRows = False
        Me.gridTrackingGroupSteps.AllowUserToDeleteRows = False
        Me.gridTrackingGroupSteps.AllowUserToResizeRows = False
        Me.gridTrackingGroupSteps.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gridTrackingGroupSteps.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridTrackingGroupSteps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colStep, Me.colDescription})
        Me.gridTrackingGroupSteps.Location = New System.Drawing.Point(16, 222)
        Me.gridTrackingGroupSteps.Name = "gridTrackingGroupSteps"
        Me.gridTrackingGroupSteps.RowTemplate.Height = 27
        Me.gridTrackingGroupSteps.Size = New System.Drawing.Size(519, 221)
        Me.gridTrackingGroupSteps.TabIndex = 7
        '
        'colStep
        '
        Me.colStep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colStep.DefaultCellStyle = DataGridViewCellStyle1
        Me.colStep.HeaderText = "Step"
        Me.colStep.Name = "colStep"
        Me.colStep.ReadOnly = True
        Me.colStep.Width = 50
        '
        'colDescription
        '
        Me.colDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Width = 428
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(62, 61)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(78, 20)
        Me.KryptonLabel2.TabIndex = 184
        Me.KryptonLabel2.Values.Text = "Flow Name :"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(62, 109)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(107, 20)
        Me.KryptonLabel3.TabIndex = 190
        Me.KryptonLabel3.Values.Text = "Flow Description :"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(231, 163)
        Me.KryptonLabel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(86, 20)
        Me.KryptonLabel1.TabIndex = 187
        Me.KryptonLabel1.Values.Text = "Steps in flow :"
        '
        'txtFlowDescription
        '
        Me.txtFlowDescription.Location = New System.Drawing.Point(66, 131)
        Me.txtFlowDescription.Name = "txtFlowDescription"
        Me.txtFlowDescription.Size = New System.Drawing.Size(385, 20)
        Me.txtFlowDescription.TabIndex = 3
        '
        'cmbSteps
        '
        Me.cmbSteps.DropDownWidth = 73
        Me.cmbSteps.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25"})
        Me.cmbSteps.Location = New System.Drawing.Point(342, 162)
        Me.cmbSteps.Name = "cmbSteps"
        Me.cmbSteps.Size = New System.Drawing.Size(109, 21)
        Me.cmbSteps.TabIndex = 5
        '
        'picFlowDescription
        '
        Me.picFlowDescription.BackColor = System.Drawing.Color.Transparent
        Me.picFlowDescription.Image = My.Resources.Resources.pin_blue
        Me.picFlowDescription.Location = New System.Drawing.Point(44, 133)
        Me.picFlowDescription.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFlowDescription.Name = "picFlowDescription"
        Me.picFlowDescription.Size = New System.Drawing.Size(16, 16)
        Me.picFlowDescription.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFlowDescription.TabIndex = 189
        Me.picFlowDescription.TabStop = False
        '
        'chkDeleteJobs
        '
        Me.chkDeleteJobs.Checked = True
        Me.chkDeleteJobs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeleteJobs.Location = New System.Drawing.Point(66, 163)
        Me.chkDeleteJobs.Name = "chkDeleteJobs"
        Me.chkDeleteJobs.Size = New System.Drawing.Size(145, 20)
        Me.chkDeleteJobs.TabIndex = 4
        Me.chkDeleteJobs.Values.Text = "Delete Processed Jobs"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandTrackingAddFlow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(545, 499)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandTrackingAddFlow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TrackingAddFlow Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.picSteps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFlowGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlowGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlowName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridTrackingGroupSteps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSteps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlowDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFlowName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFlowName As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFlowDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFlowDescription As System.Windows.Forms.PictureBox
    Friend WithEvents chkDeleteJobs As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbSteps As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel17 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents gridTrackingGroupSteps As ComponentFactory.Krypton.Toolkit.KryptonDataGridView
    Friend WithEvents colStep As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents colDescription As ComponentFactory.Krypton.Toolkit.KryptonDataGridViewTextBoxColumn
    Friend WithEvents cmbFlowGroup As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picFlowGroup As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents picSteps As System.Windows.Forms.PictureBox
    Friend WithEvents cmdInitSteps As ComponentFactory.Krypton.Toolkit.KryptonButton
End Class
