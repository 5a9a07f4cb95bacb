<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandTrackingUpdateFlow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandTrackingUpdateFlow))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cmbFlowGroup = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbFlowName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtFlowDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.picFlowDescription = New System.Windows.Forms.PictureBox()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmbFlowStatus = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFlowGroup = New System.Windows.Forms.PictureBox()
        Me.picFlowStatus = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFlowName = New System.Windows.Forms.PictureBox()
        Me.txtFlowProgress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFlowProgress = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.cmbFlowGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFlowName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlowDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFlowStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlowGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlowStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlowName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlowProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.cmbFlowGroup)
        Me.KryptonPanel.Controls.Add(Me.cmbFlowName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.txtFlowDescription)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.picFlowDescription)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmbFlowStatus)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.picFlowGroup)
        Me.KryptonPanel.Controls.Add(Me.picFlowStatus)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.picFlowName)
        Me.KryptonPanel.Controls.Add(Me.txtFlowProgress)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.picFlowProgress)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = CType(19, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.KryptonPanel.Size = New System.Drawing.Size(440, 254)
        Me.KryptonPanel.TabIndex = 0
        '
        'cmbFlowGroup
        '
        Me.cmbFlowGroup.DropDownWidth = 385
        Me.cmbFlowGroup.Location = New System.Drawing.Point(32, 32)
        Me.cmbFlowGroup.Name = "cmbFlowGroup"
        Me.cmbFlowGroup.Size = New System.Drawing.Size(390, 21)
        Me.cmbFlowGroup.TabIndex = 1
        '
        'cmbFlowName
        '
        Me.cmbFlowName.DropDownWidth = 385
        Me.cmbFlowName.Location = New System.Drawing.Point(32, 80)
        Me.cmbFlowName.Name = "cmbFlowName"
        Me.cmbFlowName.Size = New System.Drawing.Size(390, 21)
        Me.cmbFlowName.TabIndex = 2
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(28, 107)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(163, 20)
        Me.KryptonLabel2.TabIndex = 248
        Me.KryptonLabel2.Values.Text = "Flow Description (optional) :"
        '
        'txtFlowDescription
        '
        Me.txtFlowDescription.Location = New System.Drawing.Point(32, 129)
        Me.txtFlowDescription.Name = "txtFlowDescription"
        Me.txtFlowDescription.Size = New System.Drawing.Size(390, 20)
        Me.txtFlowDescription.TabIndex = 3
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(13, 210)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 229
        Me.picIcon.TabStop = False
        '
        'picFlowDescription
        '
        Me.picFlowDescription.BackColor = System.Drawing.Color.Transparent
        Me.picFlowDescription.Image = My.Resources.Resources.pin_blue
        Me.picFlowDescription.Location = New System.Drawing.Point(10, 131)
        Me.picFlowDescription.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFlowDescription.Name = "picFlowDescription"
        Me.picFlowDescription.Size = New System.Drawing.Size(16, 16)
        Me.picFlowDescription.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFlowDescription.TabIndex = 247
        Me.picFlowDescription.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(51, 217)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(245, 25)
        Me.cmdOk.TabIndex = 6
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmbFlowStatus
        '
        Me.cmbFlowStatus.DropDownWidth = 385
        Me.cmbFlowStatus.Items.AddRange(New Object() {"BUSY", "DONE", "ERROR", "STOPPED"})
        Me.cmbFlowStatus.Location = New System.Drawing.Point(32, 176)
        Me.cmbFlowStatus.Name = "cmbFlowStatus"
        Me.cmbFlowStatus.Size = New System.Drawing.Size(146, 21)
        Me.cmbFlowStatus.TabIndex = 4
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(302, 217)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(128, 25)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(28, 155)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(106, 20)
        Me.KryptonLabel3.TabIndex = 245
        Me.KryptonLabel3.Values.Text = "Status (optional) :"
        '
        'picFlowGroup
        '
        Me.picFlowGroup.BackColor = System.Drawing.Color.Transparent
        Me.picFlowGroup.Image = My.Resources.Resources.pin_blue
        Me.picFlowGroup.Location = New System.Drawing.Point(10, 35)
        Me.picFlowGroup.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFlowGroup.Name = "picFlowGroup"
        Me.picFlowGroup.Size = New System.Drawing.Size(16, 16)
        Me.picFlowGroup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFlowGroup.TabIndex = 235
        Me.picFlowGroup.TabStop = False
        '
        'picFlowStatus
        '
        Me.picFlowStatus.BackColor = System.Drawing.Color.Transparent
        Me.picFlowStatus.Image = My.Resources.Resources.pin_blue
        Me.picFlowStatus.Location = New System.Drawing.Point(10, 179)
        Me.picFlowStatus.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFlowStatus.Name = "picFlowStatus"
        Me.picFlowStatus.Size = New System.Drawing.Size(16, 16)
        Me.picFlowStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFlowStatus.TabIndex = 244
        Me.picFlowStatus.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(28, 11)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel4.TabIndex = 236
        Me.KryptonLabel4.Values.Text = "Flow Group :"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(398, 176)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(21, 20)
        Me.KryptonLabel8.TabIndex = 243
        Me.KryptonLabel8.Values.Text = "%"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(186, 176)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(120, 20)
        Me.KryptonLabel7.TabIndex = 242
        Me.KryptonLabel7.Values.Text = "Progress (optional) :"
        '
        'picFlowName
        '
        Me.picFlowName.BackColor = System.Drawing.Color.Transparent
        Me.picFlowName.Image = My.Resources.Resources.pin_blue
        Me.picFlowName.Location = New System.Drawing.Point(10, 83)
        Me.picFlowName.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFlowName.Name = "picFlowName"
        Me.picFlowName.Size = New System.Drawing.Size(16, 16)
        Me.picFlowName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFlowName.TabIndex = 237
        Me.picFlowName.TabStop = False
        '
        'txtFlowProgress
        '
        Me.txtFlowProgress.Location = New System.Drawing.Point(330, 176)
        Me.txtFlowProgress.Name = "txtFlowProgress"
        Me.txtFlowProgress.Size = New System.Drawing.Size(65, 20)
        Me.txtFlowProgress.TabIndex = 5
        Me.txtFlowProgress.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(28, 59)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(78, 20)
        Me.KryptonLabel1.TabIndex = 238
        Me.KryptonLabel1.Values.Text = "Flow Name :"
        '
        'picFlowProgress
        '
        Me.picFlowProgress.BackColor = System.Drawing.Color.Transparent
        Me.picFlowProgress.Image = My.Resources.Resources.pin_blue
        Me.picFlowProgress.Location = New System.Drawing.Point(308, 178)
        Me.picFlowProgress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picFlowProgress.Name = "picFlowProgress"
        Me.picFlowProgress.Size = New System.Drawing.Size(16, 16)
        Me.picFlowProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFlowProgress.TabIndex = 241
        Me.picFlowProgress.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandTrackingUpdateFlow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(440, 254)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandTrackingUpdateFlow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TrackingUpdateFlow Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.cmbFlowGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFlowName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlowDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFlowStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlowGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlowStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlowName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlowProgress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents cmbFlowName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picFlowName As System.Windows.Forms.PictureBox
    Friend WithEvents cmbFlowGroup As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picFlowGroup As System.Windows.Forms.PictureBox
    Friend WithEvents cmbFlowStatus As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picFlowStatus As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFlowProgress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFlowProgress As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtFlowDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picFlowDescription As System.Windows.Forms.PictureBox
End Class
