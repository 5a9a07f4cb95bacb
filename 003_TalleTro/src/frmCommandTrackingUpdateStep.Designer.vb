<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandTrackingUpdateStep
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandTrackingUpdateStep))
        Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.listSteps = New ComponentFactory.Krypton.Toolkit.KryptonListBox()
        Me.cmbStepStatus = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.cmbFlowGroup = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtQueue = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.picQueue = New System.Windows.Forms.PictureBox()
        Me.picStepProgress = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtStepProgress = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtStepDescription = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picStepDescription = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdInitSteps = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picStepStatus = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.cmbFlowName = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.picFlowGroup = New System.Windows.Forms.PictureBox()
        Me.picFlowName = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel.SuspendLayout()
        CType(Me.cmbStepStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFlowGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQueue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStepProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStepDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStepStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFlowName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlowGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFlowName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel
        '
        Me.KryptonPanel.Controls.Add(Me.listSteps)
        Me.KryptonPanel.Controls.Add(Me.cmbStepStatus)
        Me.KryptonPanel.Controls.Add(Me.cmbFlowGroup)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel6)
        Me.KryptonPanel.Controls.Add(Me.txtQueue)
        Me.KryptonPanel.Controls.Add(Me.picIcon)
        Me.KryptonPanel.Controls.Add(Me.picQueue)
        Me.KryptonPanel.Controls.Add(Me.picStepProgress)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel5)
        Me.KryptonPanel.Controls.Add(Me.txtStepProgress)
        Me.KryptonPanel.Controls.Add(Me.txtStepDescription)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel7)
        Me.KryptonPanel.Controls.Add(Me.picStepDescription)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel8)
        Me.KryptonPanel.Controls.Add(Me.cmdOk)
        Me.KryptonPanel.Controls.Add(Me.cmdInitSteps)
        Me.KryptonPanel.Controls.Add(Me.cmdCancel)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel2)
        Me.KryptonPanel.Controls.Add(Me.picStepStatus)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel3)
        Me.KryptonPanel.Controls.Add(Me.cmbFlowName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel.Controls.Add(Me.picFlowGroup)
        Me.KryptonPanel.Controls.Add(Me.picFlowName)
        Me.KryptonPanel.Controls.Add(Me.KryptonLabel4)
        Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel.Name = "KryptonPanel"
        Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelCustom1
        Me.KryptonPanel.Size = New System.Drawing.Size(440, 455)
        Me.KryptonPanel.TabIndex = 0
        '
        'listSteps
        '
        Me.listSteps.Location = New System.Drawing.Point(32, 128)
        Me.listSteps.Name = "listSteps"
        Me.listSteps.Size = New System.Drawing.Size(390, 140)
        Me.listSteps.TabIndex = 3
        '
        'cmbStepStatus
        '
        Me.cmbStepStatus.DropDownWidth = 385
        Me.cmbStepStatus.Items.AddRange(New Object() {"BUSY", "DONE", "ERROR", "STOPPED"})
        Me.cmbStepStatus.Location = New System.Drawing.Point(32, 357)
        Me.cmbStepStatus.Name = "cmbStepStatus"
        Me.cmbStepStatus.Size = New System.Drawing.Size(139, 21)
        Me.cmbStepStatus.TabIndex = 6
        '
        'cmbFlowGroup
        '
        Me.cmbFlowGroup.DropDownWidth = 385
        Me.cmbFlowGroup.Location = New System.Drawing.Point(32, 32)
        Me.cmbFlowGroup.Name = "cmbFlowGroup"
        Me.cmbFlowGroup.Size = New System.Drawing.Size(390, 21)
        Me.cmbFlowGroup.TabIndex = 1
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(194, 384)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(109, 20)
        Me.KryptonLabel6.TabIndex = 255
        Me.KryptonLabel6.Values.Text = "Queue (optional) :"
        '
        'txtQueue
        '
        Me.txtQueue.Location = New System.Drawing.Point(327, 384)
        Me.txtQueue.Name = "txtQueue"
        Me.txtQueue.Size = New System.Drawing.Size(65, 20)
        Me.txtQueue.TabIndex = 8
        Me.txtQueue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(13, 411)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(32, 32)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcon.TabIndex = 248
        Me.picIcon.TabStop = False
        '
        'picQueue
        '
        Me.picQueue.BackColor = System.Drawing.Color.Transparent
        Me.picQueue.Image = My.Resources.Resources.pin_blue
        Me.picQueue.Location = New System.Drawing.Point(305, 386)
        Me.picQueue.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picQueue.Name = "picQueue"
        Me.picQueue.Size = New System.Drawing.Size(16, 16)
        Me.picQueue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picQueue.TabIndex = 254
        Me.picQueue.TabStop = False
        '
        'picStepProgress
        '
        Me.picStepProgress.BackColor = System.Drawing.Color.Transparent
        Me.picStepProgress.Image = My.Resources.Resources.pin_blue
        Me.picStepProgress.Location = New System.Drawing.Point(305, 360)
        Me.picStepProgress.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picStepProgress.Name = "picStepProgress"
        Me.picStepProgress.Size = New System.Drawing.Size(16, 16)
        Me.picStepProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStepProgress.TabIndex = 222
        Me.picStepProgress.TabStop = False
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(28, 288)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(163, 20)
        Me.KryptonLabel5.TabIndex = 252
        Me.KryptonLabel5.Values.Text = "Step Description (optional) :"
        '
        'txtStepProgress
        '
        Me.txtStepProgress.Location = New System.Drawing.Point(327, 358)
        Me.txtStepProgress.Name = "txtStepProgress"
        Me.txtStepProgress.Size = New System.Drawing.Size(65, 20)
        Me.txtStepProgress.TabIndex = 7
        Me.txtStepProgress.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStepDescription
        '
        Me.txtStepDescription.Location = New System.Drawing.Point(32, 310)
        Me.txtStepDescription.Name = "txtStepDescription"
        Me.txtStepDescription.Size = New System.Drawing.Size(390, 20)
        Me.txtStepDescription.TabIndex = 5
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(183, 358)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(120, 20)
        Me.KryptonLabel7.TabIndex = 223
        Me.KryptonLabel7.Values.Text = "Progress (optional) :"
        '
        'picStepDescription
        '
        Me.picStepDescription.BackColor = System.Drawing.Color.Transparent
        Me.picStepDescription.Image = My.Resources.Resources.pin_blue
        Me.picStepDescription.Location = New System.Drawing.Point(10, 312)
        Me.picStepDescription.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picStepDescription.Name = "picStepDescription"
        Me.picStepDescription.Size = New System.Drawing.Size(16, 16)
        Me.picStepDescription.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStepDescription.TabIndex = 251
        Me.picStepDescription.TabStop = False
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(395, 358)
        Me.KryptonLabel8.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(21, 20)
        Me.KryptonLabel8.TabIndex = 224
        Me.KryptonLabel8.Values.Text = "%"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(51, 418)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(245, 25)
        Me.cmdOk.TabIndex = 9
        Me.cmdOk.Values.Text = "&Ok"
        '
        'cmdInitSteps
        '
        Me.cmdInitSteps.Location = New System.Drawing.Point(332, 274)
        Me.cmdInitSteps.Name = "cmdInitSteps"
        Me.cmdInitSteps.Size = New System.Drawing.Size(90, 25)
        Me.cmdInitSteps.TabIndex = 4
        Me.cmdInitSteps.Values.Text = "Init Steps"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(302, 418)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(128, 25)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Values.Text = "&Cancel"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(28, 107)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(126, 20)
        Me.KryptonLabel2.TabIndex = 247
        Me.KryptonLabel2.Values.Text = "Select Tracking Step :"
        '
        'picStepStatus
        '
        Me.picStepStatus.BackColor = System.Drawing.Color.Transparent
        Me.picStepStatus.Image = My.Resources.Resources.pin_blue
        Me.picStepStatus.Location = New System.Drawing.Point(10, 360)
        Me.picStepStatus.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.picStepStatus.Name = "picStepStatus"
        Me.picStepStatus.Size = New System.Drawing.Size(16, 16)
        Me.picStepStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStepStatus.TabIndex = 237
        Me.picStepStatus.TabStop = False
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(28, 336)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(106, 20)
        Me.KryptonLabel3.TabIndex = 238
        Me.KryptonLabel3.Values.Text = "Status (optional) :"
        '
        'cmbFlowName
        '
        Me.cmbFlowName.DropDownWidth = 385
        Me.cmbFlowName.Location = New System.Drawing.Point(32, 80)
        Me.cmbFlowName.Name = "cmbFlowName"
        Me.cmbFlowName.Size = New System.Drawing.Size(390, 21)
        Me.cmbFlowName.TabIndex = 2
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(28, 59)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(78, 20)
        Me.KryptonLabel1.TabIndex = 245
        Me.KryptonLabel1.Values.Text = "Flow Name :"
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
        Me.picFlowGroup.TabIndex = 242
        Me.picFlowGroup.TabStop = False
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
        Me.picFlowName.TabIndex = 244
        Me.picFlowName.TabStop = False
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(28, 11)
        Me.KryptonLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(79, 20)
        Me.KryptonLabel4.TabIndex = 243
        Me.KryptonLabel4.Values.Text = "Flow Group :"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmCommandTrackingUpdateStep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(440, 455)
        Me.ControlBox = False
        Me.Controls.Add(Me.KryptonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCommandTrackingUpdateStep"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TrackingUpdateStep Properties"
        CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel.ResumeLayout(False)
        Me.KryptonPanel.PerformLayout()
        CType(Me.cmbStepStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFlowGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQueue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStepProgress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStepDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStepStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFlowName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlowGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFlowName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
    End Sub
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtStepProgress As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picStepProgress As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmbStepStatus As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picStepStatus As PictureBox
    Friend WithEvents cmbFlowName As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picFlowName As PictureBox
    Friend WithEvents cmbFlowGroup As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picFlowGroup As PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents listSteps As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents cmdInitSteps As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtQueue As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picQueue As PictureBox
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtStepDescription As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picStepDescription As PictureBox
End Class
